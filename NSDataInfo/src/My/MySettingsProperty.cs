/*
 * Exposes the MySettings.Default instance as the static Settings property, so callers read the
 * application settings through one shared entry point rather than building their own.
 */
using System.ComponentModel.Design;
using System.Diagnostics;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.Devices;

namespace NS_DataInfo.My
{
    [HideModuleName()]
    [DebuggerNonUserCode()]
    [StandardModule()]
    sealed class MySettingsProperty
    {
        [HelpKeyword("My.Settings")]
        internal static MySettings Settings
        {
            get
            {
                return MySettings.Default;
            }
        }
    }
}
