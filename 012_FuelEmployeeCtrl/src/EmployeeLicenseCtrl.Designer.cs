using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace FuelEmployeeCtrl
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class EmployeeLicenseCtrl : FuelStdReminderCtrl.StdReminderCtrl
	{
		
		//UserControl overrides dispose to clean up the component list.
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try {
				if (disposing && components != null) {
					components.Dispose();
				}
			} finally {
				base.Dispose(disposing);
			}
		}
		private IContainer components;
		// NOTE: The following procedure is required by the Windows Form Designer
		// It can be modified using the Windows Form Designer.  
		// Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.panelDuePMButtons = new Panel();
			this.lblDueEmployeeLicenses = new Label();
			this.btnPreview = new Button();
			this.dgView = new DataGridView();
			this.panelDuePMButtons.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.dgView).BeginInit();
			this.SuspendLayout();
			//
			//panelDuePMButtons
			//
			this.panelDuePMButtons.BackColor = SystemColors.GradientInactiveCaption;
			this.panelDuePMButtons.Controls.Add(this.lblDueEmployeeLicenses);
			this.panelDuePMButtons.Controls.Add(this.btnPreview);
			this.panelDuePMButtons.Dock = DockStyle.Top;
			this.panelDuePMButtons.Location = new Point(0, 0);
			this.panelDuePMButtons.Name = "panelDuePMButtons";
			this.panelDuePMButtons.Size = new Size(636, 75);
			this.panelDuePMButtons.TabIndex = 0;
			//
			//lblDueEmployeeLicenses
			//
			this.lblDueEmployeeLicenses.Dock = DockStyle.Top;
            this.lblDueEmployeeLicenses.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.0f, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.lblDueEmployeeLicenses.Location = new Point(0, 0);
			this.lblDueEmployeeLicenses.Name = "lblDueEmployeeLicenses";
			this.lblDueEmployeeLicenses.Padding = new Padding(6);
			this.lblDueEmployeeLicenses.Size = new Size(636, 35);
			this.lblDueEmployeeLicenses.TabIndex = 0;
			this.lblDueEmployeeLicenses.Text = "lblDueEmployeeLicenses";
			//
			//btnPreview
			//
			this.btnPreview.Location = new Point(15, 46);
			this.btnPreview.Name = "btnPreview";
			this.btnPreview.Size = new Size(71, 23);
			this.btnPreview.TabIndex = 1;
			this.btnPreview.Text = "btnPreview";
			this.btnPreview.UseVisualStyleBackColor = true;
			//
			//dgView
			//
			this.dgView.AllowUserToAddRows = false;
			this.dgView.AllowUserToDeleteRows = false;
			this.dgView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.dgView.Dock = DockStyle.Fill;
			this.dgView.Location = new Point(0, 75);
			this.dgView.Name = "dgView";
			this.dgView.ReadOnly = true;
			this.dgView.Size = new Size(636, 209);
			this.dgView.TabIndex = 1;
			//
			//EmployeeLicenseCtrl
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.BackColor = SystemColors.GradientInactiveCaption;
			this.Controls.Add(this.dgView);
			this.Controls.Add(this.panelDuePMButtons);
			this.Name = "EmployeeLicenseCtrl";
			this.panelDuePMButtons.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)this.dgView).EndInit();
			this.ResumeLayout(false);
		}
		internal virtual Panel panelDuePMButtons {
			get { return _panelDuePMButtons; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { _panelDuePMButtons = value; }
		}
		private Panel _panelDuePMButtons;
		internal virtual Button btnPreview {
			get { return _btnPreview; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_Click = this.btnPreview_Click;
				if (_btnPreview != null) {
					_btnPreview.Click -= value_Click;
				}
				_btnPreview = value;
				if (_btnPreview != null) {
					_btnPreview.Click += value_Click;
				}
			}
		}
		private Button _btnPreview;
		internal virtual Label lblDueEmployeeLicenses {
			get { return _lblDueEmployeeLicenses; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { _lblDueEmployeeLicenses = value; }
		}
		private Label _lblDueEmployeeLicenses;
		internal virtual DataGridView dgView {
			get { return _dgView; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { _dgView = value; }
		}
		private DataGridView _dgView;
		#region "Dataset Members"

        private System.Data.SqlClient.SqlCommand cmdSelect;
        private System.Data.SqlClient.SqlDataAdapter daDue;
        private System.Data.DataTable dtDue;
		#endregion
		#region "Class Usage"
		private FuelStrings.ReportNames clsReportNames;
		private BindingSource bSource;
		#endregion
	}
}
