using System.Diagnostics;
using System.Windows.Forms;

namespace NS_CurveInfo
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class CurveInfo : System.Windows.Forms.UserControl
    {

        // UserControl 重写释放以清理组件列表。
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // Only the managed dispose path releases the container. It owns ToolTip1, so the
            // tooltip goes with it. Child labels are released by the base UserControl through the
            // Controls collection.
            if (disposing && components is object)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        // 组件设计器所必需的
        private System.ComponentModel.IContainer components;
        private Label _LblAlarmValue;

        /// <summary>
        /// Each designer control sits behind a property so the generated code can assign it. The
        /// setter is marked Synchronized, so it runs under a lock on this control instance.
        /// </summary>
        internal virtual Label LblAlarmValue
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _LblAlarmValue;
            }

            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LblAlarmValue = value;
            }
        }

        private Label _Lblsign;

        /// <summary>
        /// This label shows no text. It only carries the alarm-state icon that the Alarm setter
        /// assigns.
        /// </summary>
        internal virtual Label Lblsign
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Lblsign;
            }

            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Lblsign = value;
            }
        }

        /// <summary>
        /// This label works as a colour swatch: its BackColor is the channel colour, and its text
        /// is spaces drawn in a transparent fore colour. fColor reads and writes this BackColor
        /// directly.
        /// </summary>
        private Label _ColorCHAN;

        internal virtual Label ColorCHAN
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _ColorCHAN;
            }

            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ColorCHAN = value;
            }
        }

        /// <summary>
        /// The designer text "(2000,1000)" is only a placeholder. Set_InfoCurve and Set_Rang
        /// overwrite it as "(upper,lower)".
        /// </summary>
        private Label _UpAndDownValue;

        internal virtual Label UpAndDownValue
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _UpAndDownValue;
            }

            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _UpAndDownValue = value;
            }
        }

        /// <summary>
        /// The caption text "Rang" is replaced at run time through Set_Language.
        /// </summary>
        private Label _UpAndDownRang;

        internal virtual Label UpAndDownRang
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _UpAndDownRang;
            }

            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _UpAndDownRang = value;
            }
        }

        private Label _NameCHAN;

        internal virtual Label NameCHAN
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _NameCHAN;
            }

            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _NameCHAN = value;
            }
        }

        /// <summary>
        /// AutoSize with no text leaves a 2-pixel bordered box. Set_Value with NaN returns it to
        /// that empty state.
        /// </summary>
        private Label _LblValue;

        internal virtual Label LblValue
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _LblValue;
            }

            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LblValue = value;
            }
        }

        private Label _LblUnit;

        internal virtual Label LblUnit
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _LblUnit;
            }

            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LblUnit = value;
            }
        }

        /// <summary>
        /// LblTag has a fixed width and centred text, so a long tag is clipped rather than resizing
        /// the panel.
        /// </summary>
        private Label _LblTag;

        internal virtual Label LblTag
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _LblTag;
            }

            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LblTag = value;
            }
        }

        private ToolTip _ToolTip1;

        internal virtual ToolTip ToolTip1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _ToolTip1;
            }

            [System.Diagnostics.DebuggerNonUserCode()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip1 = value;
            }
        }

        // 注意: 以下过程是组件设计器所必需的
        // 可以使用组件设计器修改它。
        // 不要使用代码编辑器修改它。
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            LblAlarmValue = new Label();
            Lblsign = new Label();
            ColorCHAN = new Label();
            UpAndDownValue = new Label();
            UpAndDownRang = new Label();
            NameCHAN = new Label();
            LblValue = new Label();
            LblUnit = new Label();
            LblTag = new Label();
            ToolTip1 = new ToolTip(components);
            SuspendLayout();
            // 
            // LblAlarmValue
            // 
            LblAlarmValue.BackColor = System.Drawing.Color.Transparent;
            LblAlarmValue.ForeColor = System.Drawing.Color.Red;
            LblAlarmValue.Location = new System.Drawing.Point(68, 46);
            LblAlarmValue.Name = "LblAlarmValue";
            LblAlarmValue.Size = new System.Drawing.Size(47, 14);
            LblAlarmValue.TabIndex = 14;
            LblAlarmValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // Lblsign
            // 
            Lblsign.BackColor = System.Drawing.Color.Transparent;
            Lblsign.Location = new System.Drawing.Point(0, -1);
            Lblsign.Name = "Lblsign";
            Lblsign.Size = new System.Drawing.Size(19, 18);
            Lblsign.TabIndex = 13;
            // 
            // ColorCHAN
            // 
            ColorCHAN.BackColor = System.Drawing.Color.Red;
            ColorCHAN.ForeColor = System.Drawing.Color.Transparent;
            ColorCHAN.Location = new System.Drawing.Point(54, 2);
            ColorCHAN.Name = "ColorCHAN";
            ColorCHAN.Size = new System.Drawing.Size(15, 12);
            ColorCHAN.TabIndex = 12;
            ColorCHAN.Text = "          ";
            // 
            // UpAndDownValue
            // 
            UpAndDownValue.AutoSize = true;
            UpAndDownValue.BackColor = System.Drawing.Color.Transparent;
            UpAndDownValue.Location = new System.Drawing.Point(36, 34);
            UpAndDownValue.Name = "UpAndDownValue";
            UpAndDownValue.Size = new System.Drawing.Size(71, 12);
            UpAndDownValue.TabIndex = 11;
            UpAndDownValue.Text = "(2000,1000)";
            // 
            // UpAndDownRang
            // 
            UpAndDownRang.AutoSize = true;
            UpAndDownRang.BackColor = System.Drawing.Color.Transparent;
            UpAndDownRang.Location = new System.Drawing.Point(0, 33);
            UpAndDownRang.Name = "UpAndDownRang";
            UpAndDownRang.Size = new System.Drawing.Size(29, 12);
            UpAndDownRang.TabIndex = 10;
            UpAndDownRang.Text = "Rang";
            // 
            // NameCHAN
            // 
            NameCHAN.AutoSize = true;
            NameCHAN.BackColor = System.Drawing.Color.Transparent;
            NameCHAN.Location = new System.Drawing.Point(20, 2);
            NameCHAN.Name = "NameCHAN";
            NameCHAN.Size = new System.Drawing.Size(29, 12);
            NameCHAN.TabIndex = 9;
            NameCHAN.Text = "CH01";
            // 
            // LblValue
            // 
            LblValue.AutoSize = true;
            LblValue.BorderStyle = BorderStyle.FixedSingle;
            // Mono sizes this bordered AutoSize label by GDI text height and then draws no text in it; GDI+ text fits.
            LblValue.UseCompatibleTextRendering = true;
            LblValue.Location = new System.Drawing.Point(4, 47);
            LblValue.Name = "LblValue";
            LblValue.Size = new System.Drawing.Size(2, 14);
            LblValue.TabIndex = 15;
            // 
            // LblUnit
            // 
            LblUnit.AutoSize = true;
            LblUnit.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.0f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, (byte)0);
            LblUnit.Location = new System.Drawing.Point(73, 0);
            LblUnit.Name = "LblUnit";
            LblUnit.Size = new System.Drawing.Size(43, 15);
            LblUnit.TabIndex = 16;
            LblUnit.Text = "Km3/h";
            LblUnit.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LblTag
            // 
            LblTag.Font = new System.Drawing.Font("宋体", 9.0f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, (byte)134);
            LblTag.ForeColor = System.Drawing.Color.Blue;
            LblTag.Location = new System.Drawing.Point(1, 17);
            LblTag.Name = "LblTag";
            LblTag.Size = new System.Drawing.Size(117, 14);
            LblTag.TabIndex = 17;
            LblTag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // ToolTip1
            // 
            ToolTip1.AutoPopDelay = 5000;
            ToolTip1.InitialDelay = 1;
            ToolTip1.ReshowDelay = 100;
            // 
            // CurveInfo
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 12.0f);
            AutoScaleMode = AutoScaleMode.Font;
            BorderStyle = BorderStyle.FixedSingle;
            Controls.Add(LblTag);
            Controls.Add(LblUnit);
            Controls.Add(LblValue);
            Controls.Add(Lblsign);
            Controls.Add(ColorCHAN);
            Controls.Add(NameCHAN);
            Controls.Add(UpAndDownRang);
            Controls.Add(UpAndDownValue);
            Controls.Add(LblAlarmValue);
            Name = "CurveInfo";
            Size = new System.Drawing.Size(121, 64);
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
