using System.Diagnostics;
using System.ComponentModel.Design;

using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SteuerelementeVerwalten.My
{
    [StandardModule, DebuggerNonUserCode, HideModuleName]
    internal sealed class MySettingsProperty
    {
        [HelpKeywordAttribute("My.Settings")]
        internal static global::SteuerelementeVerwalten.My.MySettings Settings
        {
            get
            {
                return global::SteuerelementeVerwalten.My.MySettings.Default;
            }
        }
    }
}
