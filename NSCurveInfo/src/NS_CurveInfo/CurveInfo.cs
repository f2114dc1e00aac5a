/*
 * Shows one channel of a curve display: its name, colour swatch, unit, tag, range, current reading
 * and alarm state with an icon. Callers set everything at once through Set_InfoCurve, or piece by
 * piece with the smaller setters. The range is shown as "(up,low)" text and also kept in m_UpRang
 * and m_LowRang for CurveUpRang and CurveLowRang.
 */
using NS_CurveInfo.My;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace NS_CurveInfo
{
    public partial class CurveInfo
    {
        public CurveInfo()
        {
            InitializeComponent();
            // No icon shows until Alarm first receives text that differs from the label's current
            // text.
            Lblsign.Image = null;
        }

        public void Set_InfoCurve(string CHANname, float UpRang, float DownRang, System.Drawing.Color CHANColor, string Unit, string Tag)
        {
            NameCHAN.Text = CHANname;
            // With UpRang 2000 and DownRang 1000 this gives "(2000,1000)"; float.ToString uses the
            // current culture's number format.
            UpAndDownValue.Text = "(" + UpRang.ToString() + "," + DownRang.ToString() + ")";
            ColorCHAN.BackColor = CHANColor;
            LblTag.Text = Tag;
            LblUnit.Text = Unit;
            // These stored values feed CurveUpRang and CurveLowRang; Set_Rang updates them the
            // same way.
            m_UpRang = UpRang;
            m_LowRang = DownRang;
        }

        public System.Drawing.Color fColor
        {
            get
            {
                return ColorCHAN.BackColor;
            }
            set
            {
                ColorCHAN.BackColor = value;
            }
        }

        public void Set_Tag(string Tag)
        {
            LblTag.Text = Tag;
        }

        public void Set_Unit(string Unit)
        {
            LblUnit.Text = Unit;
        }

        public void Set_ChannelName(string value)
        {
            NameCHAN.Text = value;
        }
        
        public void Set_Language(string RangText)
        {
            UpAndDownRang.Text = RangText;
        }

        public string Alarm
        {
            get
            {
                return LblAlarmValue.Text;
            }
            set
            {
                // The comparison is binary and case-sensitive, so the icon is rebuilt only when
                // the text really changes.
                if (Operators.CompareString(LblAlarmValue.Text, value, false) != 0)
                {
                    Lblsign.Image = null;
                    switch (value)
                    {
                        // Only the exact text "No" gets the safe icon, "OffLine" gets Del, and any
                        // other text, empty included, gets Alm.
                        case "No":
                        {
                            Lblsign.Image = My.Resources.Resources.safe;
                            break;
                        }

                        case "OffLine":
                        {
                            Lblsign.Image = My.Resources.Resources.Del;
                            break;
                        }

                        default:
                        {
                            Lblsign.Image = My.Resources.Resources.Alm;
                            break;
                        }
                    }
                }
                // The text is written even when unchanged, which leaves the icon as it was.
                LblAlarmValue.Text = value;
            }
        }

        public void Set_Rang(float UpRang, float LowRang)
        {
            UpAndDownValue.Text = "(" + UpRang.ToString() + "," + LowRang.ToString() + ")";
            m_UpRang = UpRang;
            m_LowRang = LowRang;
        }

        public void Set_Value(float Value)
        {
            // NaN clears the reading rather than showing "NaN".
            if (!float.IsNaN(Value))
            {
                LblValue.Text = Value.ToString();
            }
            else
            {
                LblValue.Text = "";
            }
        }

        private float m_UpRang;

        public float CurveUpRang
        {
            get
            {
                return m_UpRang;
            }
        }

        private float m_LowRang;

        public float CurveLowRang
        {
            get
            {
                return m_LowRang;
            }
        }
    }
}
