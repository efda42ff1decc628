/*
 * Through its event handlers, gives the standard form a ModelCodeTable data class, the model-code
 * browse and edit controls, a window title and tutorial text.
 */
using System.Windows.Forms;
using FuelModelForm.My;
namespace FuelModelForm
{
    public partial class ModelCodeForm
    {
        private void ModelCodeForm_CreateDataClass()
        {
            DataClass = new ModelCodeTable();
        }
    	private void ModelCodeForm_GetInitialSettings()
    	{
    	// INITIALIZE THE FORM SETTINGS
    	SetLevelOneBrowse = new ModelCodeBrowse();
    	SetLevelOneEdit = new ModelCodeEdit();
    	Text = clsFormNames.ModelCodeTable();
        // The tutorial text is read from the project resources.
        TutorialText = My.Resources.Resources.Tutorial_ModelCode;
    	}
    }
}
