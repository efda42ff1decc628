Imports System.IO
Imports FuelConnection

''' <summary>
''' Behind the licence gate, each pump file reader of 005 imports a small file into
''' FluidTicketEntryTable the way ImportFuelFile does once a reader is chosen: the file is picked in
''' the open-file dialog, copied, described by schema.ini (or its header row) and read through the
''' ODBC text driver stand-in (stubs/OdbcText). Hose 71 feeds tank PUMPFILE; hose 99 is unknown.
''' </summary>
<Collection("SqlServer")>
Public Class PumpFileTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
    End Sub

    ''' <summary>Imports the lines with the reader in a folder of its own; returns TankID by ticket number.</summary>
    Private Function Import(reader As FuelInterface.StandardInterface, lines() As String, ticketLike As String) As List(Of Integer)
        If db.Scalar("SELECT COUNT(*) FROM TankCodeTable WHERE TankCode = 'PUMPFILE'") = 0 Then
            db.Scalar("INSERT INTO TankCodeTable (TankCode) VALUES ('PUMPFILE'); " &
                                   "INSERT INTO HoseCodeTable (HoseNo, TankID) SELECT 71, TankID FROM TankCodeTable WHERE TankCode = 'PUMPFILE';")
        End If
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fuelwise-pump-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim pumpFile As String = Path.Combine(folder, "export.txt")
        File.WriteAllLines(pumpFile, lines)
        Dim conn = db.SignOn()
        Dim before As String = Environment.CurrentDirectory
        ' Paths here use "/", so the reader copies the file and writes schema.ini in the current folder.
        Environment.CurrentDirectory = folder
        ' The file is picked in the open-file dialog: its path typed, Open pressed.
        Try
            reader.ConnectionClass = conn
            Using New ModalAnswerer With {.FileName = pumpFile}
                Assert.True(reader.ImportFuelFile())
            End Using
        Finally
            Environment.CurrentDirectory = before
            conn.SQLConnection.Close()
            Directory.Delete(folder, True)
        End Try
        Dim tanks As New List(Of Integer)
        Using cn = db.OpenConnection(), cmd = cn.Command("SELECT TankID FROM FluidTicketEntryTable WHERE PumpTransactionNo LIKE @p0 ORDER BY PumpTransactionNo", ticketLike)
            Using rdr = cmd.ExecuteReader()
                While rdr.Read()
                    tanks.Add(rdr.GetInt32(0))
                End While
            End Using
        End Using
        Return tanks
    End Function

    Private Function PumpFileTank() As Integer
        Return CInt(db.Scalar("SELECT TankID FROM TankCodeTable WHERE TankCode = 'PUMPFILE'"))
    End Function

    <Fact>
    Public Sub GasboyReadsTheFixedLengthFileAndFindsTheTankByHose()
        ' SystemType, SiteID, TranNo, CFNNo, CFNStatus, TotalCost, CFNAcct, TranType, ProductCode,
        ' UnitPrice, Quantity, Hours, Odometer, PumpNo, TranDate, TranTime, ErrorCode, CFNAuth,
        ' CardNumber, Key1, Key2: the widths of Gasboy's schema.ini.
        Dim ticket = Function(tranNo As String, pump As String) "G000001" & tranNo & "00000" & "00003000" & "00" & "01" &
            "2500" & "00012000" & "00000000" & "00123450" & pump & "20260110" & "0830" & "00" & "000000" & "000000" & "UNIT1 " & "CARD1 "
        Dim tanks = Import(New FuelInterface.GasboyInterface, {ticket("GB0102", "99"), ticket("GB0101", "71")}, "GB01%")
        Assert.Equal({PumpFileTank(), 1}, tanks)
    End Sub

    ' A day-first culture on the client must read TranDate (yyyyMMdd) as the same day.
    <Theory>
    <InlineData("en-US")>
    <InlineData("en-GB")>
    Public Sub PetroVendReadsTheHeaderRowFile(strCulture As String)
        Dim strSeq As String = "PV" & strCulture.Substring(3)
        Dim tanks As List(Of Integer) = Nothing
        InCulture(strCulture, Sub() tanks = Import(New FuelInterface.PetroVendInterface,
            {"SeqNo,Vehicle,PumpNo,TranDate,TranTime,PricePerUnit,Quantity,Odometer",
             strSeq & "02,UNIT1,99,20260115,08:40,2.5,10,12400",
             strSeq & "01,UNIT1,71,20260115,08:30,2.5,12,12345"}, strSeq & "%"))
        ' PetroVend takes the tank from its tank code, which no file column gives: the UNKNOWN tank.
        Assert.Equal({1, 1}, tanks)
        Assert.Equal(#1/15/2026 8:30:00 AM#, CDate(db.Scalar("SELECT ReadingDate FROM FluidTicketEntryTable WHERE PumpTransactionNo LIKE @p0", strSeq & "01%")))
    End Sub

    <Fact>
    Public Sub PhoenixReadsTheSemicolonFile()
        Dim tanks = Import(New FuelInterface.PhoenixInterface,
            {"PX01;001;UNIT1;01/10/2026;08:30;UNIT1;;;;;;;12345;;001;71;12;30;2.5;0;;;001",
             "PX02;001;UNIT1;01/10/2026;08:40;UNIT1;;;;;;;12400;;001;99;10;25;2.5;0;;;001"}, "PX0%")
        Assert.Equal({1, 1}, tanks)
    End Sub
End Class
