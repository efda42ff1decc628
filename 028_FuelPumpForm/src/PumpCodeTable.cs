/*
 * Maps pump (hose) rows in HoseCodeTable to a local DataTable and back through the base class's
 * sqlDA adapter and ConnectionClass. The constructor registers the sort orders, filter and search
 * types that the select builder later compares against by text. The delete, insert and update
 * overrides bind each parameter to a DataRow column and version. Insert and update then re-run the
 * basic select for the new HoseNo, so the adapter can read back the saved row. Reads join
 * TankCodeTable to supply the display-only TankCode column and are limited to the connection's
 * SystemID.
 */
using System;
using Microsoft.VisualBasic;
using System.Data;
using System.Data.SqlClient;


namespace FuelPumpForm
{
    public class PumpCodeTable : FuelStandardClass.StandardClass 
    {

        public PumpCodeTable()
            :base()
        {
            // These names must equal what clsSortOrders.PumpNumber() returns, because
            // GetSqlSelectCommand compares SortOrder against it to choose the WHERE column.
            aSortOrders.Add(clsSortOrders.PumpNumber());
            aSortOrders.Add(clsSortOrders.TankCode());

            aFilters.Add("NO FILTER");

            // These strings must match the case labels in GetSqlSelectCommand exactly.
            aTypeSearches.Add("FIND FIRST");
            aTypeSearches.Add("EXACT");
            aTypeSearches.Add("CONTAINS");

            PrimaryKeyFieldName = "HoseNo";
            PrimaryKeyCodeName = "HoseNo";

        }

        protected override void SqlDeleteCommand()
        {
            var cmd = new SqlCommand();
            cmd.Connection = ConnectionClass.SQLConnection;

            // A row is deleted only if all three original values still match. If nothing matches,
            // the adapter sees zero affected rows and reports a concurrency violation.
            cmd.CommandText= @"DELETE FROM [HoseCodeTable] WHERE (([HoseCodeTable].[HoseNo] = @Original_HoseNo) AND ([HoseCodeTable].[TankID] = @Original_TankID) AND ([HoseCodeTable].[SystemID] = @Original_SystemID))";

            var Parms = cmd.Parameters;

            // Constructor arguments in order: name, type, size 0, input, precision and scale 0,
            // source column, row version, no null mapping, no fixed value, and three empty XML
            // schema collection names.
            Parms.Add(new SqlParameter("@Original_HoseNo", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "HoseNo", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_TankID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TankID", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Original, false, null, "", "", ""));

            Parms = null;

            sqlDA.DeleteCommand = cmd;

        }

        protected override void SqlInsertCommand()
        {
            SqlCommand Cmd = new SqlCommand();
            Cmd.Connection = ConnectionClass.SQLConnection;
            // The trailing select returns the inserted row, joined to its TankCode, so the adapter
            // can refresh the local row.
            Cmd.CommandText= "INSERT INTO [HoseCodeTable] " +
            		"([HoseCodeTable].[HoseNo], [HoseCodeTable].[TankID], [HoseCodeTable].[SystemID]) VALUES (@HoseNo, @TankID, @SystemID);" +
            		this.GetBasicSelectCommand() + " WHERE ([HoseCodeTable].[HoseNo] = @HoseNo)";

            var Parms = Cmd.Parameters;

            Parms.Add(new SqlParameter("@HoseNo", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "HoseNo", DataRowVersion.Current, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@TankID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TankID", DataRowVersion.Current, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Current, false, null, "", "", ""));
            
            Parms = null;

            sqlDA.InsertCommand = Cmd;
        }

        protected override void SqlUpdateCommand()
        {
            SqlCommand Cmd = new SqlCommand();

            Cmd.Connection = ConnectionClass.SQLConnection;
            // The SET list includes HoseNo, so an update can renumber a hose. The WHERE clause
            // locates the row by its original values.
            Cmd.CommandText = "UPDATE [HoseCodeTable] SET [HoseCodeTable].[HoseNo] = @HoseNo, [HoseCodeTable].[TankID] = @TankID, [HoseCodeTable].[SystemID] = @SystemID "
                	+ "WHERE (([HoseCodeTable].[HoseNo] = @Original_HoseNo) AND ([HoseCodeTable].[TankID] = @Original_TankID) AND ([HoseCodeTable].[SystemID] = @Original_SystemID));"
                	+ GetBasicSelectCommand() + " WHERE ([HoseCodeTable].[HoseNo] = @HoseNo)";

            var Parms = Cmd.Parameters;

            Parms.Add(new SqlParameter("@HoseNo", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "HoseNo", DataRowVersion.Current, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@TankID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TankID", DataRowVersion.Current, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Current, false, null, "", "", ""));
            // The Original_ parameters read the row's values as they were loaded, while the plain
            // parameters read the edited Current values.
            Parms.Add(new SqlParameter("@Original_HoseNo", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "HoseNo", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_TankID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TankID", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Original, false, null, "", "", ""));

            Parms = null;

            sqlDA.UpdateCommand = Cmd;
        }

        protected override void CreateDataTable()
        {
            localDT = new System.Data.DataTable();
            localDT.TableName = "HoseCodeTable";

            // The name is spelled "HoseNO", but DataTable column lookup falls back to a
            // case-insensitive match, so r["HoseNo"] still finds it.
            localDT.Columns.Add("HoseNO", Type.GetType("System.Int32"));
            localDT.Columns.Add("TankID", Type.GetType("System.Int32"));
            localDT.Columns.Add("SystemID", Type.GetType("System.Int32"));
            // TankCode is filled only from the join. No command writes it.
            localDT.Columns.Add("TankCode", Type.GetType("System.String"));

        }

        protected override string GetBasicSelectCommand()
        {
            string basicSelectCommand = Strings.Space(0);

            // With MaxRecords 100, this gives "Select Top 100 ...". The inner join drops hose rows
            // whose TankID has no tank row, and the trailing space lets WHERE follow directly.
            basicSelectCommand = "Select Top " + this.MaxRecords + " [HoseCodeTable].[HoseNo], [HoseCodeTable].[TankID], "
            		+ "[TankCodeTable].[TankCode], [HoseCodeTable].[SystemID]  FROM [HoseCodeTable] INNER JOIN "
            		+ "[TankCodeTable] ON [HoseCodeTable].[TankID] = [TankCodeTable].[TankID] ";

            return basicSelectCommand;
        }

        protected override SqlCommand GetSqlSelectCommand()
        {
            var Cmd = new SqlCommand();

            string strSql = Strings.Space(0);
            string orderBySql = Strings.Space(0);
            Cmd.Connection = ConnectionClass.SQLConnection;
            strSql = this.GetBasicSelectCommand();

            // Any sort order other than pump number falls to the TankCode branch, which uses
            // HoseNo to break ties.
            if (this.SortOrder == clsSortOrders.PumpNumber())
            {
                strSql = strSql + " Where (HoseNO ";
                orderBySql = orderBySql + " Order By [HoseCodeTable].[HoseNo];";
            }
            else
            {
                strSql = strSql + " Where (TankCode ";
                orderBySql = orderBySql + " Order By [TankCodeTable].[TankCode], [HoseCodeTable].[HoseNo];";
            }

            // Each case closes the parenthesis opened above. FIND FIRST returns rows from the
            // criterion onward, and CONTAINS wraps it in % wildcards.
            switch (this.TypeSearch)
            {
                case "CONTAINS":
                    strSql = strSql + " Like '%' + @Criteria + '%') ";
                    break;
                case "EXACT":
                    strSql = strSql + " = @Criteria) ";
                    break;
                case "FIND FIRST":
                    strSql = strSql + " >= @Criteria) ";
                    break;
            }

            // A null Criteria is sent as an empty string. Criteria "12" with CONTAINS and the
            // pump-number sort gives "Where (HoseNO Like '%' + @Criteria + '%')".
            Cmd.Parameters.AddWithValue("@Criteria", this.Criteria ?? "");

            // SystemID is concatenated into the SQL text rather than passed as a parameter. It
            // filters on the tank's system, so, for example, SystemID 5 gives "AND
            // ([TankCodeTable].[SystemID] = 5)".
            strSql = strSql + " AND ([TankCodeTable].[SystemID] = " + ConnectionClass.SystemID + ") ";

            // ORDER BY has to come last, after every WHERE condition has been appended.
            Cmd.CommandText = strSql + " " + orderBySql;

            return Cmd;
        }

    }
}
