// Plain stand-in for the commercial report engine's shared types, written from the calls the
// program makes; it is not that product. Only the members the program uses exist here.
namespace CrystalDecisions.Shared
{
    /// <summary>Logon details of one table; the stand-in keeps them and uses them for nothing.</summary>
    public class TableLogOnInfo
    {
        private ConnectionInfo connectionInfo = new ConnectionInfo();

        public ConnectionInfo ConnectionInfo
        {
            get { return connectionInfo; }
            set { connectionInfo = value; }
        }
    }

    public class ConnectionInfo
    {
        public string ServerName { get; set; }
        public string DatabaseName { get; set; }
        public string UserID { get; set; }
        public string Password { get; set; }
    }

    /// <summary>Only named in ToolboxBitmap attributes.</summary>
    public class ExportOptions
    {
    }

    /// <summary>Only named in ICachedReport.GetCustomizedCacheKey.</summary>
    public class RequestContext
    {
    }

    /// <summary>A parameter field of a report (the program only holds it).</summary>
    public interface IParameterField
    {
    }
}
