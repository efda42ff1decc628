using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using FuelStandard;
using FuelStandardClass;
using FuelStdEditCtrl;
using FuelStdMainBrowse;
using FuelPumpForm.My.Resources;

namespace FuelPumpForm
{
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class PumpCodeForm
		: FuelStandard.StandardForm
	{
		
		//Form overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			// The finally block makes sure the base form is disposed even if disposing components
			// throws.
			try {
				if (disposing && components != null) {
					components.Dispose();
				}
			} finally {
				base.Dispose(disposing);
			}
		}
		
		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.SuspendLayout();
			//
			//PumpCodeForm
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(634, 364);
			this.Name = "PumpCodeForm";
			this.Text = "PumpCodeTable";
			this.ResumeLayout(false);
		}

		/// <summary>
		/// Events are wired before InitializeComponent so the base form can raise them during its
		/// own setup.
		/// </summary>
		public PumpCodeForm()
		{
			CreateDataClass += PumpCodeForm_CreateDataClass;
			GetInitialSettings += PumpCodeForm_GetInitialSettings;

			//This call is required by the Windows Form Designer.
			InitializeComponent();
		}
		
		private void PumpCodeForm_CreateDataClass()
		{
			DataClass = new PumpCodeTable();
		}
		
		/// <summary>
		/// The browse and edit controls must be set before the form shows its first level.
		/// </summary>
		private void PumpCodeForm_GetInitialSettings()
		{
			SetLevelOneBrowse = new PumpCodeBrowse();
			SetLevelOneEdit = new PumpCodeEdit();
			
			Text = clsFormNames.PumpCodeTable();
			// Tutorial text comes from the resource file, so it can change without a code change.
			TutorialText = Resources.Tutorial_PumpCodeTable;
		}
	}
}
