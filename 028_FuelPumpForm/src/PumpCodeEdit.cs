/*
 * Edits one pump (hose) row with a number box for the hose number and a tank list box. The
 * constructor subscribes four handlers to events of the base EditControl. BindRow copies the row
 * at clsData.CurrentRow into the controls, and SaveRow writes the edited values back into that
 * same row. SetControlProperties sets the label texts and loads the tank list through
 * ConnectionClass, and EnableFields switches both inputs on or off together.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using FuelControls;
using FuelListBox;
using FuelStdEditCtrl;
using System.Runtime.CompilerServices;

namespace FuelPumpForm
{
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class PumpCodeEdit
		: FuelStdEditCtrl.EditControl
	{
		
		//UserControl overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			// Child components are released only on an explicit dispose, but the base dispose runs
			// in both cases.
			if (disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		
		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.lblTankCode = new System.Windows.Forms.Label();
			this.numPumpNumber = new FuelControls.FuelNumber();
			this.lblPumpNo = new System.Windows.Forms.Label();
			this.listTankCode = new FuelListBox.FuelListBox();
			this.SuspendLayout();
			//
			//lblTankCode
			//
			this.lblTankCode.AutoSize = true;
			this.lblTankCode.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.lblTankCode.Location = new System.Drawing.Point(54, 120);
			this.lblTankCode.Name = "lblTankCode";
			this.lblTankCode.Size = new System.Drawing.Size(67, 13);
			this.lblTankCode.TabIndex = 3;
			this.lblTankCode.Text = "lblTankCode";
			//
			//numPumpNumber
			//
			this.numPumpNumber.DecimalPlaces = 0;
			this.numPumpNumber.Location = new System.Drawing.Point(153, 91);
			this.numPumpNumber.Name = "numPumpNumber";
			this.numPumpNumber.Size = new System.Drawing.Size(48, 20);
			this.numPumpNumber.TabIndex = 2;
			this.numPumpNumber.Text = "0";
			this.numPumpNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.numPumpNumber.TypeNumber = 0;
			//
			//lblPumpNo
			//
			this.lblPumpNo.AutoSize = true;
			this.lblPumpNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.lblPumpNo.Location = new System.Drawing.Point(54, 94);
			this.lblPumpNo.Name = "lblPumpNo";
			this.lblPumpNo.Size = new System.Drawing.Size(58, 13);
			this.lblPumpNo.TabIndex = 1;
			this.lblPumpNo.Text = "lblPumpNo";
			//
			//listTankCode
			//
			this.listTankCode.BackColor = System.Drawing.SystemColors.Control;
			this.listTankCode.DepartmentID = 0;
			this.listTankCode.Location = new System.Drawing.Point(153, 117);
			this.listTankCode.LocationID = 0;
			this.listTankCode.Name = "listTankCode";
			this.listTankCode.PrimaryKey = 0;
			this.listTankCode.Size = new System.Drawing.Size(308, 21);
			this.listTankCode.TabIndex = 4;
			this.listTankCode.ValidText = "";
			//
			//PumpCodeEdit
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
			this.Controls.Add(this.listTankCode);
			this.Controls.Add(this.numPumpNumber);
			this.Controls.Add(this.lblPumpNo);
			this.Controls.Add(this.lblTankCode);
			this.Name = "PumpCodeEdit";
			this.Size = new System.Drawing.Size(639, 365);
			this.Controls.SetChildIndex(this.lblTankCode, 0);
			this.Controls.SetChildIndex(this.lblPumpNo, 0);
			this.Controls.SetChildIndex(this.numPumpNumber, 0);
			this.Controls.SetChildIndex(this.listTankCode, 0);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		internal virtual System.Windows.Forms.Label lblTankCode
		{
			get { return _lblTankCode; }
			// Synchronized on an instance setter locks on this control for the duration of each
			// assignment.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { _lblTankCode = value; }
		}
		
		private System.Windows.Forms.Label _lblTankCode;
		internal virtual FuelControls.FuelNumber numPumpNumber
		{
			get { return _numPumpNumber; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { _numPumpNumber = value; }
		}
		
		private FuelControls.FuelNumber _numPumpNumber;
		internal virtual System.Windows.Forms.Label lblPumpNo
		{
			get { return _lblPumpNo; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { _lblPumpNo = value; }
		}
		
		private System.Windows.Forms.Label _lblPumpNo;
		internal virtual FuelListBox.FuelListBox listTankCode
		{
			get { return _listTankCode; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { _listTankCode = value; }
		}
		private FuelListBox.FuelListBox _listTankCode;

		public PumpCodeEdit()
		{
			// The handlers are attached before InitializeComponent, so they are already in place
			// when the base class raises these events.
			EnableFields += PumpCodeEdit_EnableFields;
			SetControlProperties += PumpCodeEdit_SetControlProperties;
			SaveRow += PumpCodeEdit_SaveRow;
			BindRow += PumpCodeEdit_BindRow;

			//This call is required by the Windows Form Designer.
			InitializeComponent();
		}
		
		private void PumpCodeEdit_BindRow()
		{
			DataRowView r = clsData.CurrentRow;
			
			// The list box gets both the display text (TankCode) and the key (TankID), so it can
			// show the code while keeping the ID for SaveRow.
			numPumpNumber.ValidText = r["HoseNo"];
			listTankCode.ValidText = r["TankCode"];
			listTankCode.PrimaryKey = r["TankID"];
			
			// Focus goes to the hose number after each bind, so editing starts there.
			numPumpNumber.Focus();
		}      
		
		private void PumpCodeEdit_EnableFields(bool value)
		{
			numPumpNumber.Enabled = value;
			listTankCode.Enabled = value;
		}
		
		private void PumpCodeEdit_SaveRow()
		{
			DataRowView r = clsData.CurrentRow;
			
			// SystemID is taken from the connection rather than from the row. TankCode is not
			// written back, because it only exists through the join in the select.
			r["SystemID"] = ConnectionClass.SystemID;
			r["HoseNo"] = numPumpNumber.Value;
			r["TankID"] = listTankCode.Value;
		}
		
		private void PumpCodeEdit_SetControlProperties()
		{
			lblPumpNo.Text = clsFormLabels.PumpNO();
			lblTankCode.Text = clsFormLabels.TankCode();
			
			// The pump number is a whole number, with zero decimal places.
			numPumpNumber.TypeNumber = 0;
			numPumpNumber.DecimalPlaces = 0;
			
			listTankCode.InitializeListBox(ConnectionClass, "Tank Code Table", "");
		}
	}
}
