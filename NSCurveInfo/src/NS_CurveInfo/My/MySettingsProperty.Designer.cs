using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.CodeDom.Compiler;

namespace NS_CurveInfo.My
{
    [HideModuleName()]
    [StandardModule]
    [global::System.Diagnostics.DebuggerNonUserCode]
    internal sealed class MySettingsProperty
    {
        [global::System.ComponentModel.Design.HelpKeyword("My.Settings")]
        internal static global::NS_CurveInfo.My.MySettings Settings
        {
            get
            {
                return global::NS_CurveInfo.My.MySettings.Default;
            }
        }
    }
}
