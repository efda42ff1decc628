''' <summary>
''' Returns localized label text for report option forms from the ReportFormLabels resource table,
''' each parameterless function reading one string through the generated
''' My.Resources.ReportFormLabels accessor. The class has no fields and does no formatting, and it
''' fetches the string again on every call for the accessor's Culture or the current UI culture.
''' Most keys begin with lbl, but three begin with level, which matters when searching the resource
''' file. A key that is removed or renamed turns into a compile error on its line because the
''' accessor properties are generated from the keys.
''' </summary>
Public Class ReportFormLabels

    Public Function ActiveOnly() As String
        Return My.Resources.ReportFormLabels.lblActiveOnly
    End Function

    Public Function DaysTillDue() As String
        Return My.Resources.ReportFormLabels.lblDaysTillDue
    End Function

    Public Function DaysTillExpire() As String
        Return My.Resources.ReportFormLabels.lblDaysTillExpire
    End Function

    Public Function Detail() As String
        ' The key uses the level prefix, not lbl, and matches Summary and Totals below.
        Return My.Resources.ReportFormLabels.levelDetail
    End Function

    Public Function ExpirationDate() As String
        Return My.Resources.ReportFormLabels.lblExpirationDate
    End Function

    Public Function FirstDepartment() As String
        Return My.Resources.ReportFormLabels.lblFirstDepartment
    End Function

    Public Function FirstDate() As String
        Return My.Resources.ReportFormLabels.lblFirstDate
    End Function

    Public Function FirstYear() As String
        Return My.Resources.ReportFormLabels.lblFirstYear
    End Function

    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so callers can write FirstDayOfMonth, and
    ''' that spelling matches the key lblFirstDayOfMonth.
    ''' </summary>
    Public Function FirstDayOfMOnth() As String
        Return My.Resources.ReportFormLabels.lblFirstDayOfMonth
    End Function

    Public Function FirstDayOfYear() As String
        Return My.Resources.ReportFormLabels.lblFirstDayOfYear
    End Function

    Public Function FirstLocation() As String
        Return My.Resources.ReportFormLabels.lblFirstLocation
    End Function

    Public Function Filter() As String
        Return My.Resources.ReportFormLabels.lblFilter
    End Function

    Public Function FirstCode() As String
        ' FirstCode and LastCode read two independent entries, and the same is true of the other
        ' First/Last pairs in this class.
        Return My.Resources.ReportFormLabels.lblFirstCode
    End Function

    Public Function IncludeComment() As String
        Return My.Resources.ReportFormLabels.lblIncludeComment
    End Function

    Public Function IncludeExempt() As String
        Return My.Resources.ReportFormLabels.lblIncludeExempt
    End Function

    Public Function LastCode() As String
        Return My.Resources.ReportFormLabels.lblLastCode
    End Function

    Public Function LastDate() As String
        Return My.Resources.ReportFormLabels.lblLastDate
    End Function

    Public Function LastYear() As String
        Return My.Resources.ReportFormLabels.lblLastYear
    End Function

    Public Function LastDepartment() As String
        Return My.Resources.ReportFormLabels.lblLastDepartment
    End Function

    Public Function LastLocation() As String
        Return My.Resources.ReportFormLabels.lblLastLocation
    End Function

    Public Function LocationCode() As String
        Return My.Resources.ReportFormLabels.lblLocationCode
    End Function

    Public Function Medium() As String
        Return My.Resources.ReportFormLabels.lblMedium
    End Function

    Public Function PageNo() As String
        ' The stored text is returned as is; the page number itself is not added here.
        Return My.Resources.ReportFormLabels.lblPageNo
    End Function

    Public Function Percent() As String
        Return My.Resources.ReportFormLabels.lblPercent
    End Function

    Public Function ReportDate() As String
        ' ReportDate and ReportTime return only label text. Date or time values are supplied by
        ' the caller.
        Return My.Resources.ReportFormLabels.lblReportDate
    End Function

    Public Function ReportTime() As String
        Return My.Resources.ReportFormLabels.lblReportTime
    End Function

    Public Function ReportLevel() As String
        Return My.Resources.ReportFormLabels.lblReportLevel
    End Function

    Public Function Summary() As String
        ' Summary reads levelSummary, one of the three level entries in this class.
        Return My.Resources.ReportFormLabels.levelSummary
    End Function

    Public Function SortOrder() As String
        Return My.Resources.ReportFormLabels.lblSortOrder
    End Function

    Public Function TypeReport() As String
        Return My.Resources.ReportFormLabels.lblTypeReport
    End Function

    Public Function TaggedOnly() As String
        Return My.Resources.ReportFormLabels.lblTaggedOnly
    End Function


    Public Function Totals() As String
        ' Totals reads levelTotals. With Detail and Summary it makes up the set of level entries
        ' in this class.
        Return My.Resources.ReportFormLabels.levelTotals
    End Function
End Class
