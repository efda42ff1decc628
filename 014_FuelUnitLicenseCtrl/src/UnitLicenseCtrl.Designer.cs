using System;
using System.Runtime.CompilerServices;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;

namespace FuelUnitLicenseCtrl {
    [DesignerGenerated()]
    public partial class UnitLicenseCtrl : FuelStdReminderCtrl.StdReminderCtrl {
        //UserControl overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing) {
            try {
                if (disposing && components != null) {
                    components.Dispose();
                }
            }
            finally {
                base.Dispose(disposing);
            }
        }
        //Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent() {
            this.panelDuePMButtons = new System.Windows.Forms.Panel();
            this.lblUnitLicensesDue = new System.Windows.Forms.Label();
            this.btnPreview = new System.Windows.Forms.Button();
            this.dgView = new System.Windows.Forms.DataGridView();
            this.panelDuePMButtons.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.dgView).BeginInit();
            this.SuspendLayout();
            // 
            // panelDuePMButtons
            // 
            this.panelDuePMButtons.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.panelDuePMButtons.Controls.Add(this.lblUnitLicensesDue);
            this.panelDuePMButtons.Controls.Add(this.btnPreview);
            this.panelDuePMButtons.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelDuePMButtons.Location = new System.Drawing.Point(0, 0);
            this.panelDuePMButtons.Name = "panelDuePMButtons";
            this.panelDuePMButtons.Size = new System.Drawing.Size(636, 75);
            this.panelDuePMButtons.TabIndex = 0;
            // 
            // lblUnitLicensesDue
            // 
            this.lblUnitLicensesDue.Dock = System.Windows.Forms.DockStyle.Top;
            this.lblUnitLicensesDue.Font = new System.Drawing.Font("Microsoft Sans Serif", 14F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblUnitLicensesDue.Location = new System.Drawing.Point(0, 0);
            this.lblUnitLicensesDue.Name = "lblUnitLicensesDue";
            this.lblUnitLicensesDue.Padding = new System.Windows.Forms.Padding(6);
            this.lblUnitLicensesDue.Size = new System.Drawing.Size(636, 35);
            this.lblUnitLicensesDue.TabIndex = 0;
            this.lblUnitLicensesDue.Text = "lblUnitLicensesDue";
            // 
            // btnPreview
            // 
            this.btnPreview.Location = new System.Drawing.Point(4, 46);
            this.btnPreview.Name = "btnPreview";
            this.btnPreview.Size = new System.Drawing.Size(95, 23);
            this.btnPreview.TabIndex = 1;
            this.btnPreview.Text = "btnPreview";
            this.btnPreview.UseVisualStyleBackColor = true;
            // 
            // dgView
            // 
            this.dgView.AllowUserToAddRows = false;
            this.dgView.AllowUserToDeleteRows = false;
            this.dgView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgView.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dgView.Location = new System.Drawing.Point(0, 75);
            this.dgView.Name = "dgView";
            this.dgView.ReadOnly = true;
            this.dgView.Size = new System.Drawing.Size(636, 209);
            this.dgView.TabIndex = 1;
            // 
            // UnitLicenseCtrl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.Controls.Add(this.dgView);
            this.Controls.Add(this.panelDuePMButtons);
            this.Name = "UnitLicenseCtrl";
            this.panelDuePMButtons.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)this.dgView).EndInit();
            this.ResumeLayout(false);

        }
        internal virtual System.Windows.Forms.Panel panelDuePMButtons { get; set; }

        internal virtual System.Windows.Forms.Button btnPreview {
            get {
                return _btnPreview;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set {
                EventHandler value1;
                value1 = btnPreview_Click;
                if (_btnPreview != null) {
                    _btnPreview.Click -= value1;
                }

                _btnPreview = value;
                if (_btnPreview != null) {
                    _btnPreview.Click += value1;
                }
            }
        }

        private System.Windows.Forms.Button _btnPreview;
        internal virtual System.Windows.Forms.Label lblUnitLicensesDue { get; set; }

        internal virtual System.Windows.Forms.DataGridView dgView { get; set; }
    }
}
