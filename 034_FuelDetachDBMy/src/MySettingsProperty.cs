/*
 * Gives the program a static Settings property that forwards each read to MySettings.Default, so
 * settings are reached without creating a MySettings object.
 */
using System.ComponentModel.Design;

namespace FuelDetachDB.My
{
    [Microsoft.VisualBasic.HideModuleName]
    [Microsoft.VisualBasic.CompilerServices.StandardModule]
    [System.Diagnostics.DebuggerNonUserCode]
    internal static class MySettingsProperty
    {
        [HelpKeyword("My.Settings")]
        internal static MySettings Settings
        {
            get
            {
                return global::FuelDetachDB.My.MySettings.Default;
            }
        }
    }
}
