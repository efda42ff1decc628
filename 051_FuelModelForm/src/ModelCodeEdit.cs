using System;
using System.Windows.Forms;
namespace FuelModelForm
{
	public partial class ModelCodeEdit
	{
		private void ModelCodeEdit_BindRow() {
			
			//DIM THE CURRENT ROW
			var selectedRow = clsData.CurrentRow;
			
			//BIND WITH DATA SOURCE
			txtModelCode.ValidText = selectedRow["ModelCode"];
			chkActive.ValidValue = selectedRow["Active"];
            numMinMPG.ValidText = selectedRow["MinMPG"];
			numMaxMPG.ValidText = selectedRow["MaxMPG"];
			
			//PUT THE FOCUS ON THE MODEL CODE TEXTBOX
			txtModelCode.Focus();
			
		}   //end of BindRow
		
		//PROCEDURE TO ENABLE OR DISABLE THE CONTROLS OF THE FORM
		private void ModelCodeEdit_EnableFields(bool value) {
            // The placeholder "UNKNOWN" code keeps its code and active flag locked even in edit
            // mode, so the row cannot be renamed or deactivated.
            if (clsData.PrimaryCode != "UNKNOWN")
            {
                txtModelCode.Enabled = value;
                chkActive.Enabled = value;
            }
            else
            {
                txtModelCode.Enabled = false;
                chkActive.Enabled = false;
            }
			// The MPG limits stay editable for every code, including the placeholder.
			numMaxMPG.Enabled = value;
            numMinMPG.Enabled = value;
			//PUT THE FOCUS ON THE MODEL CODE TEXTBOX
			txtModelCode.Focus();
		}   //end of EnableFields
		
		//PROCEDURE TO SAVE THE ROW
		private void ModelCodeEdit_SaveRow() {
			
			//DIM THE CURRENT ROW
			var selectedRow = clsData.CurrentRow;
			
			//SAVE THE CONTROL VALUES TO THE DATA SOURCE
			selectedRow["ModelCode"] = txtModelCode.ValidText;
			selectedRow["Active"] = chkActive.ValidValue;
            // The MPG values are saved from Value, not ValidText, so the row receives the number,
            // not the text.
            selectedRow["MinMPG"] = numMinMPG.Value;
			selectedRow["MaxMPG"] = numMaxMPG.Value;
		}   //end of SaveRow
		
		//PROCEDURE TO SET PROPERTIES FOR THE CONTROLS ON THE FORM
		private void ModelCodeEdit_SetControlProperties() {
			lblModelCode.Text = clsFormLabels.ModelCode();
			lblActive.Text = clsFormLabels.Active();
            lblMinMPG.Text = clsFormLabels.MinMPG();
			lblMaxMPG.Text = clsFormLabels.MaxMPG();
			// Thirty characters is the longest model code that can be entered; input is uppercased
			// by the designer settings.
			txtModelCode.MaxLength = 30;
			// Both limits accept whole numbers only, so fractional economy values cannot be
			// entered.
			numMaxMPG.TypeNumber = FuelControls.FuelNumber.Type.Integer;
			numMaxMPG.DecimalPlaces = 0;
			numMinMPG.TypeNumber = FuelControls.FuelNumber.Type.Integer;
			numMinMPG.DecimalPlaces = 0;
		}   //end of SetControlProperties
		
	} //end of class
}  //end of namespace
