/*
 * Lists the active units whose licenses expire within a set number of days, as a reminder panel on
 * the StdReminderCtrl base. The constructor hooks the base's ExecuteSQL, Load, CreateGrid,
 * CreateMessages and Disposed events. ExecuteSQL runs SelectUnitLicenses, which fills dtDue and
 * stores the row total in Count. CreateMessages turns Count into the summary text. The Preview
 * button builds a report with the same cutoff date.
 */
using System;
using Microsoft.VisualBasic;
using System.Windows.Forms;
using static Microsoft.VisualBasic.Interaction;
using Microsoft.VisualBasic.CompilerServices;

using FuelConnection;
using System.Data.SqlClient;
using System.Data;
using FuelStdReport;
using FuelUnitLicenseRpt;


namespace FuelUnitLicenseCtrl
{
	public partial class UnitLicenseCtrl
	{
		public UnitLicenseCtrl()
		{
			// The handlers are attached before InitializeComponent, so they are in place before
			// the designer builds the child controls.
			ExecuteSQL += UnitLicenseCtrl_ExecuteSQL;
			Load += UnitLicenseCtrl_Load;
			CreateMessages += UnitLicenseCtrl_CreateMessages;
			CreateGrid += UnitLicenseCtrl_CreateGrid;
			Disposed += UnitLicenseCtrl_Disposed;
			InitializeComponent();
		}

		/// <summary>
		/// The btnPreview property setter attaches this handler when InitializeComponent assigns
		/// the button.
		/// </summary>
		private void btnPreview_Click(object sender, System.EventArgs e)
		{
			try
			{
				this.Cursor = Cursors.WaitCursor;
				// The cutoff is now plus VehicleLicenseDays days. With a value of 30, a run at
				// 10:15 on 1 March gives 10:15 on 31 March.
				DateTime OverDate = DateAndTime.DateAdd(DateInterval.Day, Convert.ToDouble(VehicleLicenseDays), DateAndTime.Now);

				UnitLicenseClass UnitLicenseReport = new UnitLicenseClass();
				UnitLicenseReport.ConnectionClass = ConnectionClass;
				// The report receives the full date and time. The grid query uses only the date
				// part.
				UnitLicenseReport.FirstDate = OverDate;
				UnitLicenseReport.GenerateReport(false);

				UnitLicenseReport = null;

			}
			catch (Exception ex)
			{
				MessageBox.Show(clsMessageText.ErrorMessage() + ex.ToString(), clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1);
			}
			finally
			{
				this.Cursor = Cursors.Default;
			}
		}
		public void SelectUnitLicenses()
		{
			try
			{
				this.Cursor = Cursors.WaitCursor;

				// This cutoff keeps its time of day, but only OverDate.Date is passed to the query
				// below.
				DateTime OverDate = DateAndTime.DateAdd(DateInterval.Day, Convert.ToDouble(VehicleLicenseDays), DateAndTime.Now);

				cmdSelect.Connection = ConnectionClass.SQLConnection;
				cmdSelect.Transaction = ConnectionClass.SQLTransaction;

				cmdSelect.CommandText = "Select UnitLicenseTable.UnitLicenseID, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "UnitLicenseTable.SystemID, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "UnitLicenseTable.UnitID, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "UnitMasterTable.UnitCode, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "UnitMasterTable.Active, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "UnitMasterTable.DepartmentID, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "UnitMasterTable.LocationID, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "UnitStatusCodeTable.UnitStatusCode, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "UnitLicenseTable.TaxID, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "TaxCodeTable.TaxCode, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "UnitLicenseTable.LicenseTypeID, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "LicenseTypeCodeTable.LicenseTypeCode, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "UnitLicenseTable.LicenseNumber, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "UnitLicenseTable.ExpirationDate, ";
				cmdSelect.CommandText = cmdSelect.CommandText + "UnitLicenseTable.Amount ";
				cmdSelect.CommandText = cmdSelect.CommandText + "From UnitLicenseTable ";
				// These are inner joins, so a license with no matching unit, license type, tax
				// code or unit status row is left out.
				cmdSelect.CommandText = cmdSelect.CommandText + "Inner Join UnitMasterTable On UnitLicenseTable.UnitID = UnitMasterTable.UnitID ";
				cmdSelect.CommandText = cmdSelect.CommandText + "Inner Join LicenseTypeCodeTable On UnitLicenseTable.LicenseTypeID = LicenseTypeCodeTable.LicenseTypeID ";
				cmdSelect.CommandText = cmdSelect.CommandText + "Inner Join TaxCodeTable On UnitLicenseTable.TaxID = TaxCodeTable.TaxID ";
				cmdSelect.CommandText = cmdSelect.CommandText + "Inner Join UnitStatusCodeTable On UnitMasterTable.UnitStatusID = UnitStatusCodeTable.UnitStatusID ";

				cmdSelect.CommandText = cmdSelect.CommandText + "Where (UnitLicenseTable.SystemID = @SystemID) AND ";
				cmdSelect.CommandText = cmdSelect.CommandText + "(UnitMasterTable.Active = 1) AND ";

				// There is no lower bound, so licenses that have already expired are listed along
				// with those due soon. With a cutoff date of 31 March at 00:00, a license dated 2
				// January is included.
				cmdSelect.CommandText = cmdSelect.CommandText + "(UnitLicenseTable.ExpirationDate <= @ExpirationDate);";

				// cmdSelect is reused on every run, so the previous parameters are removed before
				// the same names are added again.
				cmdSelect.Parameters.Clear();
				cmdSelect.Parameters.AddWithValue("@SystemID", ConnectionClass.SystemID);
				cmdSelect.Parameters.AddWithValue("@ExpirationDate", OverDate.Date);

				daDue.SelectCommand = cmdSelect;
				// Clearing first stops each refresh from appending to the rows loaded by earlier
				// runs.
				dtDue.Rows.Clear();
				daDue.Fill(dtDue);

				bSource.DataSource = dtDue;
				dgView.DataSource = bSource;

				// If the query throws, the catch block skips this line, and Count keeps its
				// previous value.
				Count = bSource.Count;

			}
			catch (Exception ex)
			{
				MessageBox.Show(clsMessageText.ErrorMessage() + ex.ToString(), clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1);
			}
			finally
			{
				this.Cursor = Cursors.Default;
			}

		}
		private void UnitLicenseCtrl_CreateGrid()
		{

			dgView.Columns.Add(clsColumns.UnitID(true, false));
			dgView.Columns.Add(clsColumns.Active(true));
			dgView.Columns.Add(clsColumns.TaxCode(false, false));
			dgView.Columns.Add(clsColumns.LicenseTypeCode(false));
			dgView.Columns.Add(clsColumns.ExpirationDate(false));
			dgView.Columns.Add(clsColumns.Amount(false));

			dgView.ScrollBars = System.Windows.Forms.ScrollBars.Both;

		}
		/// <summary>
		/// This reads Count, which SelectUnitLicenses sets. With Count 3, the message is "3 "
		/// followed by the VehicleLicensesDue text, and action is flagged.
		/// </summary>
		private void UnitLicenseCtrl_CreateMessages()
		{

			if (Count > 0)
			{
				DetailMessage = Conversions.ToString(Count) + " " + clsMessageText.VehicleLicensesDue();
				RequiresAction = true;
			}
			else
			{
				DetailMessage = clsMessageText.NoActionRequired();
				RequiresAction = false;
			}

		}
		/// <summary>
		/// This only drops the references to the data objects.
		/// </summary>
		private void UnitLicenseCtrl_Disposed(object sender, System.EventArgs e)
		{

			cmdSelect = null;
			daDue = null;
			dtDue = null;
			bSource = null;

		}
		private void UnitLicenseCtrl_ExecuteSQL()
		{
			SelectUnitLicenses();
		}
		private void UnitLicenseCtrl_Load(object sender, System.EventArgs e)
		{
			lblUnitLicensesDue.Text = clsFormLabels.VehicleLicenseTitle();
			btnPreview.Text = clsButtonLabels.PreviewButton();
			SetBasicDataGrid(dgView);
		}

		/// <summary>
		/// One command, adapter, table and binding source are created with the control and are
		/// shared by every refresh.
		/// </summary>
		private SqlCommand cmdSelect = new SqlCommand();
		private SqlDataAdapter daDue = new SqlDataAdapter();
		private DataTable dtDue = new DataTable();
		private BindingSource bSource = new BindingSource();

	}
}
