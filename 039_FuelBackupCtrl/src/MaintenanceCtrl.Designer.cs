using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;

namespace FuelBackupCtrl
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class MaintenanceCtrl : FuelStdReminderCtrl.StdReminderCtrl
    {
        private System.ComponentModel.IContainer components;

        //UserControl overrides dispose to clean up the component list.

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally {
                base.Dispose(disposing);
            }
        }

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.lblMaitenanceTitle = new System.Windows.Forms.Label();
            this.lblMaitenanceMessage = new System.Windows.Forms.Label();
            this.btnBackupAndShrinkNow = new System.Windows.Forms.Button();
            this.btnShrinkNow = new System.Windows.Forms.Button();
            this.btnBackupNow = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lblMaitenanceTitle
            // 
            this.lblMaitenanceTitle.Dock = System.Windows.Forms.DockStyle.Top;
            this.lblMaitenanceTitle.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.0f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMaitenanceTitle.Location = new System.Drawing.Point(0, 0);
            this.lblMaitenanceTitle.Name = "lblMaitenanceTitle";
            this.lblMaitenanceTitle.Padding = new System.Windows.Forms.Padding(6);
            this.lblMaitenanceTitle.Size = new System.Drawing.Size(636, 42);
            this.lblMaitenanceTitle.TabIndex = 0;
            this.lblMaitenanceTitle.Text = "lblMaitenance Title";
            // 
            // lblMaitenanceMessage
            // 
            this.lblMaitenanceMessage.Dock = System.Windows.Forms.DockStyle.Top;
            this.lblMaitenanceMessage.Font = new System.Drawing.Font("Microsoft Sans Serif", 10.0f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMaitenanceMessage.Location = new System.Drawing.Point(0, 42);
            this.lblMaitenanceMessage.Name = "lblMaitenanceMessage";
            this.lblMaitenanceMessage.Padding = new System.Windows.Forms.Padding(6);
            this.lblMaitenanceMessage.Size = new System.Drawing.Size(636, 115);
            this.lblMaitenanceMessage.TabIndex = 1;
            this.lblMaitenanceMessage.Text = "lblMaitenanceMessage";
            // 
            // btnBackupAndShrinkNow
            // 
            this.btnBackupAndShrinkNow.Location = new System.Drawing.Point(19, 238);
            this.btnBackupAndShrinkNow.Name = "btnBackupAndShrinkNow";
            this.btnBackupAndShrinkNow.Size = new System.Drawing.Size(245, 30);
            this.btnBackupAndShrinkNow.TabIndex = 4;
            this.btnBackupAndShrinkNow.Text = "btnBackupAndShrinkNow";
            this.btnBackupAndShrinkNow.UseVisualStyleBackColor = true;
            // 
            // btnShrinkNow
            // 
            this.btnShrinkNow.Location = new System.Drawing.Point(19, 202);
            this.btnShrinkNow.Name = "btnShrinkNow";
            this.btnShrinkNow.Size = new System.Drawing.Size(245, 30);
            this.btnShrinkNow.TabIndex = 3;
            this.btnShrinkNow.Text = "btnShrinkNow";
            this.btnShrinkNow.UseVisualStyleBackColor = true;
            // 
            // btnBackupNow
            // 
            this.btnBackupNow.Location = new System.Drawing.Point(19, 166);
            this.btnBackupNow.Name = "btnBackupNow";
            this.btnBackupNow.Size = new System.Drawing.Size(245, 30);
            this.btnBackupNow.TabIndex = 2;
            this.btnBackupNow.Text = "btnBackupNow";
            this.btnBackupNow.UseVisualStyleBackColor = true;
            // 
            // MaintenanceCtrl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.Controls.Add(this.btnBackupAndShrinkNow);
            this.Controls.Add(this.btnShrinkNow);
            this.Controls.Add(this.btnBackupNow);
            this.Controls.Add(this.lblMaitenanceMessage);
            this.Controls.Add(this.lblMaitenanceTitle);
            this.Name = "MaintenanceCtrl";
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.Label _lblMaitenanceTitle;

        internal virtual System.Windows.Forms.Label lblMaitenanceTitle
        {
            get
            {
                return _lblMaitenanceTitle;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblMaitenanceTitle = value;
            }
        }
        private System.Windows.Forms.Label _lblMaitenanceMessage;

        internal virtual System.Windows.Forms.Label lblMaitenanceMessage
        {
            get
            {
                return _lblMaitenanceMessage;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblMaitenanceMessage = value;
            }
        }
        private System.Windows.Forms.Button _btnBackupAndShrinkNow;

        internal virtual System.Windows.Forms.Button btnBackupAndShrinkNow
        {
            get
            {
                return _btnBackupAndShrinkNow;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler bnt_BackupAndShrinkClickEventHandler = new EventHandler(btnBackupAndShrinkNow_Click);
                if (_btnBackupAndShrinkNow != null)
                {
                    _btnBackupAndShrinkNow.Click -= bnt_BackupAndShrinkClickEventHandler;
                }

                _btnBackupAndShrinkNow = value;
                if (_btnBackupAndShrinkNow != null)
                {
                    _btnBackupAndShrinkNow.Click += bnt_BackupAndShrinkClickEventHandler;
                }
            }
        }
        private System.Windows.Forms.Button _btnShrinkNow;

        internal virtual System.Windows.Forms.Button btnShrinkNow
        {
            get
            {
                return _btnShrinkNow;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler bnt_ShrinkNowClickEventHandler = new EventHandler(btnShrinkNow_Click);
                if (_btnShrinkNow != null)
                {
                    _btnShrinkNow.Click -= bnt_ShrinkNowClickEventHandler;
                }

                _btnShrinkNow = value;
                if (_btnShrinkNow != null)
                {
                    _btnShrinkNow.Click += bnt_ShrinkNowClickEventHandler;
                }
            }
        }
        private System.Windows.Forms.Button _btnBackupNow;

        internal virtual System.Windows.Forms.Button btnBackupNow
        {
            get
            {
                return _btnBackupNow;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler btn_BackupNowClickEventHandler = new EventHandler(btnBackupNow_Click);
                if (_btnBackupNow != null)
                {
                    _btnBackupNow.Click -= btn_BackupNowClickEventHandler;
                }

                _btnBackupNow = value;
                if (_btnBackupNow != null)
                {
                    _btnBackupNow.Click += btn_BackupNowClickEventHandler;
                }
            }
        }
    }
}
