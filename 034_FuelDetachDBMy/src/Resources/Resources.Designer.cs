using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Resources;
using System.Globalization;

namespace FuelDetachDB.My.Resources
{
    [StandardModule]
    [System.Diagnostics.DebuggerNonUserCode]
    [HideModuleName]
    [System.CodeDom.Compiler.GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    internal sealed class Resources
    {
        private static System.Resources.ResourceManager resourceMan;
        private static System.Globalization.CultureInfo resourceCulture;

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (object.ReferenceEquals(resourceMan, null))
                {
                    System.Resources.ResourceManager temp = new System.Resources.ResourceManager("FuelDetachDB.Resources", typeof(Resources).Assembly);
                    resourceMan = temp;
                }

                return resourceMan;
            }
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static System.Globalization.CultureInfo Culture
        {
            get
            {
                return resourceCulture;
            }

            set
            {
                resourceCulture = value;
            }
        }

        internal static System.Drawing.Icon MainFormIcon
        {
            get
            {
                return (System.Drawing.Icon)ResourceManager.GetObject("MainFormIcon", resourceCulture);
            }
        }

        internal static string lblSysAdminName
        {
            get
            {
                return ResourceManager.GetString("lblSysAdminName", resourceCulture);
            }
        }

        internal static string lblServerName
        {
            get
            {
                return ResourceManager.GetString("lblServerName", resourceCulture);
            }
        }

        internal static string lblPassword
        {
            get
            {
                return ResourceManager.GetString("lblPassword", resourceCulture);
            }
        }

        internal static string msgErrorTitle
        {
            get
            {
                return ResourceManager.GetString("msgErrorTitle", resourceCulture);
            }
        }

        internal static string btnAttachDB
        {
            get
            {
                return ResourceManager.GetString("btnAttachDB", resourceCulture);
            }
        }

        internal static string btnCancel
        {
            get
            {
                return ResourceManager.GetString("btnCancel", resourceCulture);
            }
        }

        internal static string lblUseSQLServerSecurity
        {
            get
            {
                return ResourceManager.GetString("lblUseSQLServerSecurity", resourceCulture);
            }
        }

        internal static string lblInstructions
        {
            get
            {
                return ResourceManager.GetString("lblInstructions", resourceCulture);
            }
        }

        internal static string lblYes
        {
            get
            {
                return ResourceManager.GetString("lblYes", resourceCulture);
            }
        }

        internal static string frmAttachDb
        {
            get
            {
                return ResourceManager.GetString("frmAttachDb", resourceCulture);
            }
        }

        internal static string lblVersion
        {
            get
            {
                return ResourceManager.GetString("lblVersion", resourceCulture);
            }
        }

        internal static string msgSuccess
        {
            get
            {
                return ResourceManager.GetString("msgSuccess", resourceCulture);
            }
        }

        internal static string msgTitle
        {
            get
            {
                return ResourceManager.GetString("msgTitle", resourceCulture);
            }
        }

        internal static string msgQuestion
        {
            get
            {
                return ResourceManager.GetString("msgQuestion", resourceCulture);
            }
        }
    }
}
