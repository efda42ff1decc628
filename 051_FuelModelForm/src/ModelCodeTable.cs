using System;
using Microsoft.VisualBasic;
using System.Data;
using System.Data.SqlClient;

namespace FuelModelForm
{
    /// <summary>
    /// Data access for ModelCodeTable (ModelID, ModelCode, Active, MinMPG, MaxMPG): sort order,
    /// filters, search types and the adapter's insert, update and delete commands. Model codes have
    /// no SystemID, so every company shares them.
    /// </summary>
    public class ModelCodeTable : FuelStandardClass.StandardClass
    {

        public ModelCodeTable()
            : base()
        {
            aSortOrders.Add(clsSortOrders.ModelCode());

            // These strings must match the case labels in GetSqlSelectCommand.
            aFilters.Add("ACTIVE");
            aFilters.Add("NO FILTER");

            aTypeSearches.Add("FIND FIRST");
            aTypeSearches.Add("EXACT");
            aTypeSearches.Add("CONTAINS");

            PrimaryKeyFieldName = "ModelID";
            PrimaryKeyCodeName = "ModelCode";
        }

        protected override void SqlDeleteCommand()
        {
            var cmd = new SqlCommand();
            cmd.Connection = ConnectionClass.SQLConnection;

            // All original values must still match, so a row changed by another user deletes
            // nothing and the adapter reports a concurrency error.
            cmd.CommandText = "DELETE FROM [ModelCodeTable] WHERE (([ModelID] = @Original_ModelID) AND ([ModelCode] = @Original_ModelCode) "
                    + "AND ([Active] = @Original_Active) AND ([MinMPG] = @Original_MinMPG) AND ([MaxMPG] = @Original_MaxMPG))";

            var Parms = cmd.Parameters;

            Parms.Add(new SqlParameter("@Original_ModelID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "ModelID", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_ModelCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "ModelCode", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_Active", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Active", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_MinMPG", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "MinMPG", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_MaxMPG", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "MaxMPG", DataRowVersion.Original, false, null, "", "", ""));

            sqlDA.DeleteCommand = cmd;
        }

        protected override void SqlInsertCommand()
        {
            var cmd = new SqlCommand();
            cmd.Connection = ConnectionClass.SQLConnection;

            // The trailing select reads the new row back so the generated ModelID reaches the row.
            cmd.CommandText = "INSERT INTO [ModelCodeTable] ([ModelCode], [Active], [MinMPG], [MaxMPG]) VALUES (@ModelCode, @Active, @MinMPG, @MaxMPG);"
                    + GetBasicSelectCommand() + " WHERE ([ModelID] = SCOPE_IDENTITY())";

            var Parms = cmd.Parameters;

            Parms.Add(new SqlParameter("@ModelCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "ModelCode", DataRowVersion.Current, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Active", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Active", DataRowVersion.Current, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@MinMPG", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "MinMPG", DataRowVersion.Current, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@MaxMPG", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "MaxMPG", DataRowVersion.Current, false, null, "", "", ""));

            sqlDA.InsertCommand = cmd;
        }

        protected override void SqlUpdateCommand()
        {
            var cmd = new SqlCommand();
            cmd.Connection = ConnectionClass.SQLConnection;

            // Original values in the WHERE clause detect a row changed since it was loaded; the
            // select afterwards refreshes the row.
            cmd.CommandText = "UPDATE [ModelCodeTable] SET [ModelCode] = @ModelCode, [Active] = @Active, [MinMPG] = @MinMPG, [MaxMPG] = @MaxMPG "
                    + "WHERE (([ModelID] = @Original_ModelID) AND ([ModelCode] = @Original_ModelCode) AND ([Active] = @Original_Active) "
                    + "AND ([MinMPG] = @Original_MinMPG) AND ([MaxMPG] = @Original_MaxMPG));"
                    + GetBasicSelectCommand() + " WHERE ([ModelID] = @ModelID)";

            var Parms = cmd.Parameters;

            Parms.Add(new SqlParameter("@ModelCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "ModelCode", DataRowVersion.Current, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Active", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Active", DataRowVersion.Current, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@MinMPG", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "MinMPG", DataRowVersion.Current, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@MaxMPG", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "MaxMPG", DataRowVersion.Current, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_ModelID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "ModelID", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_ModelCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "ModelCode", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_Active", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Active", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_MinMPG", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "MinMPG", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@Original_MaxMPG", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "MaxMPG", DataRowVersion.Original, false, null, "", "", ""));
            Parms.Add(new SqlParameter("@ModelID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "ModelID", DataRowVersion.Current, false, null, "", "", ""));

            sqlDA.UpdateCommand = cmd;
        }

        protected override void CreateDataTable()
        {
            localDT = new DataTable();
            localDT.TableName = "ModelCodeTable";

            // Column names equal the SourceColumn names of the command parameters.
            localDT.Columns.Add("ModelID", Type.GetType("System.Int32"));
            localDT.Columns.Add("ModelCode", Type.GetType("System.String"));
            localDT.Columns.Add("Active", Type.GetType("System.Boolean"));
            localDT.Columns.Add("MinMPG", Type.GetType("System.Int32"));
            localDT.Columns.Add("MaxMPG", Type.GetType("System.Int32"));
        }

        protected override string GetBasicSelectCommand()
        {
            // MaxRecords caps how many rows come back.
            return "Select Top " + this.MaxRecords + " [ModelCodeTable].[ModelID], [ModelCodeTable].[ModelCode], [ModelCodeTable].[Active], "
                    + "[ModelCodeTable].[MinMPG], [ModelCodeTable].[MaxMPG] FROM [ModelCodeTable] ";
        }

        protected override SqlCommand GetSqlSelectCommand()
        {
            var Cmd = new SqlCommand();
            Cmd.Connection = ConnectionClass.SQLConnection;

            string strSql = GetBasicSelectCommand() + " Where (ModelCode ";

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

            // A null criteria becomes an empty string so the parameter always has a value.
            Cmd.Parameters.AddWithValue("@Criteria", this.Criteria ?? "");

            if (this.Filter == "ACTIVE")
            {
                strSql = strSql + " AND (Active = 1) ";
            }

            Cmd.CommandText = strSql + " Order By [ModelCodeTable].[ModelCode];";

            return Cmd;
        }

    }
}
