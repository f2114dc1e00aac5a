using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;

namespace NS_DataInfo
{
    [DesignerGenerated]
    public partial class DataInfo : UserControl
    {
        // UserControl overrides dispose to clean up the component list.
        [DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        [AccessedThroughProperty("NameCHAN")]
        private Label _NameCHAN;

        [AccessedThroughProperty("LblAlias")]
        private Label _LblAlias;

        [AccessedThroughProperty("Label1")]
        private Label _Label1;

        [AccessedThroughProperty("LblUnit")]
        private Label _LblUnit;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough]
        private void InitializeComponent()
        {
            this.NameCHAN = new Label();
            this.LblAlias = new Label();
            this.Label1 = new Label();
            this.LblUnit = new Label();
            this.SuspendLayout();
            //
            // NameCHAN
            //
            this.NameCHAN.AutoSize = true;
            this.NameCHAN.BackColor = Color.Transparent;
            this.NameCHAN.Location = new Point(2, 5);
            this.NameCHAN.Name = "NameCHAN";
            this.NameCHAN.Size = new Size(41, 12);
            this.NameCHAN.TabIndex = 9;
            this.NameCHAN.Text = "CHAN01";
            //
            // LblAlias
            //
            this.LblAlias.AutoSize = true;
            this.LblAlias.Font = new Font("宋体", 9.0f, FontStyle.Bold, GraphicsUnit.Point, ((byte)(134)));
            this.LblAlias.Location = new Point(46, 22);
            this.LblAlias.Name = "LblAlias";
            this.LblAlias.Size = new Size(54, 12);
            this.LblAlias.TabIndex = 10;
            this.LblAlias.Text = "       ";
            //
            // Label1
            //
            this.Label1.AutoSize = true;
            this.Label1.Location = new Point(4, 24);
            this.Label1.Name = "Label1";
            this.Label1.Size = new Size(29, 12);
            this.Label1.TabIndex = 11;
            this.Label1.Text = "位号";
            //
            // LblUnit
            //
            this.LblUnit.AutoSize = true;
            this.LblUnit.Font = new Font("Microsoft Sans Serif", 9.0f, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.LblUnit.Location = new Point(69, 5);
            this.LblUnit.Name = "LblUnit";
            this.LblUnit.Size = new Size(28, 15);
            this.LblUnit.TabIndex = 12;
            this.LblUnit.Text = "       ";
            //
            // DataInfo
            //
            this.AutoScaleDimensions = new SizeF(6.0f, 12.0f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.BorderStyle = BorderStyle.FixedSingle;
            this.Controls.Add(this.LblAlias);
            this.Controls.Add(this.LblUnit);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.NameCHAN);
            this.Name = "DataInfo";
            this.Size = new Size(107, 40);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal virtual Label NameCHAN
        {
            [DebuggerNonUserCode]
            get
            {
                return _NameCHAN;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _NameCHAN = value;
            }
        }

        internal virtual Label LblAlias
        {
            [DebuggerNonUserCode]
            get
            {
                return _LblAlias;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LblAlias = value;
            }
        }

        internal virtual Label Label1
        {
            [DebuggerNonUserCode]
            get
            {
                return _Label1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _Label1 = value;
            }
        }

        internal virtual Label LblUnit
        {
            [DebuggerNonUserCode]
            get
            {
                return _LblUnit;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode]
            set
            {
                _LblUnit = value;
            }
        }
    }
}
