/*
 * Shows active, non-exempt employee licenses that expire within LicenseExpirationDays of today, as
 * a reminder panel built on the StdReminderCtrl base. The constructor hooks the base's events.
 * SelectEmployeeLicenses runs on ExecuteSQL and whenever the control becomes visible; it fills
 * dtDue, binds it through bSource to dgView and stores the row total in Count. CreateMessages
 * turns Count into DetailMessage and RequiresAction, so it reflects whichever query ran last. The
 * Preview button passes a matching cutoff to a separate report class.
 */
using Microsoft.VisualBasic;
using System.Windows.Forms;

namespace FuelEmployeeCtrl
{
	public partial class EmployeeLicenseCtrl
	{
		public EmployeeLicenseCtrl()
		{
			Disposed += EmployeeLicenseCtrl_Disposed;
			ExecuteSQL += EmployeeLicenseCtrl_ExecuteSQL;
			VisibleChanged += EmployeeLicenseCtrl_VisibleChanged;
			Load += EmployeeLicenseCtrl_Load;
			CreateMessages += EmployeeLicenseCtrl_CreateMessages;
			CreateGrid += EmployeeLicenseCtrl_CreateGrid;
			cmdSelect = new System.Data.SqlClient.SqlCommand();
			daDue = new System.Data.SqlClient.SqlDataAdapter();
			dtDue = new System.Data.DataTable();
			clsReportNames = new FuelStrings.ReportNames();
			bSource = new BindingSource();
			// Assigning btnPreview inside InitializeComponent runs its property setter, which is
			// what attaches btnPreview_Click to the button.
			InitializeComponent();
		}

		#region "EmployeeLicenseCtrl Events"
		private void btnPreview_Click(object sender, System.EventArgs e)
		{
			try {
                Cursor = Cursors.WaitCursor;
				
				FuelEmpLicenseRpt.LicenseReportClass Report = new FuelEmpLicenseRpt.LicenseReportClass();
				// The cutoff is now plus LicenseExpirationDays with the time of day kept, whereas
				// the grid query truncates the same value to its date.
				System.DateTime ExpirationDate = DateAndTime.DateAdd(DateInterval.Day, LicenseExpirationDays, DateAndTime.Now);
				
                Report.ConnectionClass = ConnectionClass;
                Report.CurrentTypeReport = clsReportNames.EmployeeExpirationList();
                Report.CurrentSortOrder = clsSortOrders.EmployeeCode();
				Report.LastDate = ExpirationDate;
				Report.GenerateReport(false);
				// The finally block still restores the default cursor after this return or after
				// an error.
				Report = null;
                return;
			} catch (System.Exception excep) {
                MessageBox.Show(clsMessageText.ErrorMessage() + excep.ToString(), clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1);
			} finally {
                Cursor = Cursors.Default;
			}
		}

		private void EmployeeLicenseCtrl_Disposed(object sender, System.EventArgs e)
		{
			daDue = null;
			dtDue = null;
			bSource = null;
			clsReportNames = null;
			cmdSelect = null;
		}

		private void EmployeeLicenseCtrl_VisibleChanged(object sender, System.EventArgs e)
		{
			if (Visible)
                SelectEmployeeLicenses();
		}

		private void EmployeeLicenseCtrl_Load(object sender, System.EventArgs e)
		{
            lblDueEmployeeLicenses.Text = clsFormLabels.EmployeeLicenseTitle();
			btnPreview.Text = clsButtonLabels.PreviewButton();
			SetBasicDataGrid(dgView);
		}

		private void SelectEmployeeLicenses()
		{
			try {
                Cursor = Cursors.WaitCursor;
				// With no connection nothing is queried, so the grid and Count keep whatever the
				// previous run left there.
				if (Information.IsNothing(ConnectionClass))
					return;
				System.DateTime ExpirationDate = DateAndTime.DateAdd(DateInterval.Day, LicenseExpirationDays, DateAndTime.Now);
				
				cmdSelect.Connection = ConnectionClass.SQLConnection;
				cmdSelect.Transaction = ConnectionClass.SQLTransaction;
                cmdSelect.CommandText = "Select EmployeeLicenseTable.EmployeeLicenseID, EmployeeLicenseTable.SystemID, EmployeeLicenseTable.EmployeeID, EmployeeMasterTable.EmployeeCode, EmployeeMasterTable.ActiveEmployee, EmployeeMasterTable.DepartmentID, DepartmentCodeTable.DepartmentCode, EmployeeMasterTable.LocationID, LocationCodeTable.LocationCode, EmployeeLicenseTable.Exempt, EmployeeLicenseTable.LicenseNumber, EmployeeLicenseTable.TaxID, TaxCodeTable.TaxCode, EmployeeLicenseTable.LicenseTypeID, LicenseTypeCodeTable.LicenseTypeCode, EmployeeLicenseTable.Issued, EmployeeLicenseTable.Expires From EmployeeLicenseTable Inner Join EmployeeMasterTable ON EmployeeLicenseTable.EmployeeID = EmployeeMasterTable.EmployeeID  Inner Join DepartmentCodeTable ON EmployeeMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID  Inner Join LocationCodeTable ON EmployeeMasterTable.LocationID = LocationCodeTable.LocationID  Inner Join TaxCodeTable ON EmployeeLicenseTable.TaxID = TaxCodeTable.TaxID  Inner Join LicenseTypeCodeTable ON  EmployeeLicenseTable.LicenseTypeID = LicenseTypeCodeTable.LicenseTypeID  Where (EmployeeLicenseTable.SystemID = @SystemID) AND ";
                cmdSelect.CommandText = cmdSelect.CommandText + "(EmployeeMasterTable.ActiveEmployee = 1) AND (EmployeeLicenseTable.Exempt = 0) AND (EmployeeLicenseTable.Expires <= @Expires);";
				// cmdSelect is reused on every refresh, so the parameters from the last run are
				// removed before the same names are added again.
				cmdSelect.Parameters.Clear();
				cmdSelect.Parameters.AddWithValue("@SystemID", ConnectionClass.SystemID);
				// Passing only the date makes the bound midnight at the start of that day. For
				// example, with LicenseExpirationDays = 30 and a call at 15:00 on day 0, @Expires
				// is 00:00 on day 30. A license expiring at 00:00 on day 30 matches, but one
				// stored with a later time that day does not.
				cmdSelect.Parameters.AddWithValue("@Expires", ExpirationDate.Date);
				daDue.SelectCommand = cmdSelect;
				// Fill adds to the rows already in the table, so clearing first keeps repeated
				// refreshes from stacking duplicate rows.
				dtDue.Rows.Clear();
				daDue.Fill(dtDue);
				bSource.DataSource = dtDue;
				dgView.DataSource = bSource;
				// Count holds the row total after this query; EmployeeLicenseCtrl_CreateMessages
				// reads it to build its message.
				Count = bSource.Count;
				return;
			} catch (System.Exception excep) {
                MessageBox.Show(clsMessageText.ErrorMessage() + excep.ToString(), clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1);
			} finally {
                Cursor = Cursors.Default;
			}
		}

		private void EmployeeLicenseCtrl_CreateGrid()
		{
			dgView.Columns.Add(clsColumns.EmployeeCode(true, false));
			dgView.Columns.Add(clsColumns.ActiveEmployee(true));
			dgView.Columns.Add(clsColumns.Exempt(false));
			dgView.Columns.Add(clsColumns.TaxCode(false, false));
			dgView.Columns.Add(clsColumns.LicenseTypeCode(false));
			dgView.Columns.Add(clsColumns.LicenseNumber(false));
			dgView.Columns.Add(clsColumns.Issued(false));
			dgView.Columns.Add(clsColumns.Expires(false));
			dgView.Columns.Add(clsColumns.Comments(false));
            dgView.ScrollBars = ScrollBars.Both;
		}

		private void EmployeeLicenseCtrl_CreateMessages()
		{
			try {
				// For example, a Count of 3 gives "3 " followed by the licenses-due text and sets
				// RequiresAction; a Count of 0 gives the no-action text instead.
				if (Count > 0) {
                    DetailMessage = Count + " " + clsMessageText.EmployeeLicensesDue();
					RequiresAction = true;
				} else {
                    DetailMessage = clsMessageText.NoActionRequired();
					RequiresAction = false;
				}
			} catch (System.Exception excep) {
                MessageBox.Show(clsMessageText.ErrorMessage() + excep.ToString(), clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1);
			}
		}

		private void EmployeeLicenseCtrl_ExecuteSQL()
		{
            // Reruns the same query and rebinding used when the control becomes visible.
            SelectEmployeeLicenses();
		}

		#endregion
	}
}
