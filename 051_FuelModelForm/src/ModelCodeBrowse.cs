using System.Windows.Forms;
namespace FuelModelForm
{
	public partial class ModelCodeBrowse
	{
		
		//PROCEDURE TO INITIALIZE THE BROWSE FORM
		private void ModelCodeBrowse_CreateGrid() {
            // Model code and active flag are passed true and both MPG columns false; the meaning
            // of that flag is set by clsColumns.
            dataView.Columns.Add(clsColumns.ModelCode(true));
            dataView.Columns.Add(clsColumns.Active(true));
            dataView.Columns.Add(clsColumns.MinMPG(false));
            dataView.Columns.Add(clsColumns.MaxMPG(false));
		}   //end of CreateGrid
		
		//PROCEDURE TO INITIALIZE THE REPORT CLASS
		private void ModelCodeBrowse_CreateReportClass() {
			// The printed report uses this class, so it must match the grid's columns.
			ReportClass = new FuelModelCodeRpt.ModelCodeClass();
		}   //end of CreateReportClass
		
	} //end of class
}  //end of namespace
