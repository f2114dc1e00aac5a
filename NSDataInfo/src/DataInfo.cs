/*
 * Sets the text of the four labels built in the designer half of this control from caller strings.
 * Each setter replaces one label's text, and only Set_Unit also touches a second label.
 */
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics;

namespace NS_DataInfo
{
    public partial class DataInfo : UserControl
    {


        [DebuggerNonUserCode]
        public DataInfo()
        {
            InitializeComponent();
        }


        public void Set_Alias(string strAlias)
        {
            LblAlias.Text = strAlias;
        }

        public void Set_Unit(string Unit)
        {
            LblUnit.Text = Unit;
            // An empty unit also blanks the caption that Set_Language wrote, and calling
            // Set_Language afterwards puts the caption back.
            if (Operators.CompareString(Unit, "", false) == 0)
            {
                Label1.Text = "";
            }
        }

        public void Set_strCHAN(string Name)
        {
            NameCHAN.Text = Name;
        }

        public void Set_Language(string AliasText)
        {
            Label1.Text = AliasText;
        }
    }
}
