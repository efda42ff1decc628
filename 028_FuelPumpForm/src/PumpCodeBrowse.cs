using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.ComponentModel;
using System.Diagnostics;
using System.Windows.Forms;
using FuelStdMainBrowse;
using FuelStdReport;
using FuelTankRpts;
using System.Runtime.CompilerServices;

namespace FuelPumpForm
{
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class PumpCodeBrowse
		: FuelStdMainBrowse.MainBrowseControl
	{
		
		//UserControl overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			// The components container exists only when the designer created it, so it is checked
			// before disposing.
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
			this.components = new System.ComponentModel.Container();
		}
		
		/// <summary>
		/// Handlers are attached before InitializeComponent so the base control sees them when it
		/// raises these events.
		/// </summary>
		public PumpCodeBrowse()
		{
			CreateGrid += PumpCodeBrowse_CreateGrid;
			CreateReportClass += PumpCodeBrowse_CreateReportClass;

			//This call is required by the Windows Form Designer.
			InitializeComponent();
		}
		
		/// <summary>
		/// Columns are added in display order: hose number first, then tank code.
		/// </summary>
		private void PumpCodeBrowse_CreateGrid()
		{
			dataView.Columns.Add(clsColumns.HoseNo(true));
			dataView.Columns.Add(clsColumns.TankCode(true, false ));
		}
		
		private void PumpCodeBrowse_CreateReportClass()
		{
			// The report title string selects which report FuelTankClass prints.
			ReportClass = new FuelTankRpts.FuelTankClass();
			ReportClass.CurrentTypeReport = SpecialReportNames.PumpCodeList;
		}
	}
}
