/*
 * Shows a reminder panel that decides whether a database backup, a shrink, or both are due, and
 * runs them on demand over the shared SQL connection. When the base class raises CreateMessages,
 * the handler compares today against the last backup and shrink dates plus their day intervals,
 * then sets the detail message, the long label text and RequiresAction. Each button runs its
 * operation, reports the outcome in a message box, and always ends with UpdateMessage and the
 * default cursor, so the panel refreshes even after a failure or a cancelled dialog.
 */
using FuelConnection;
using FuelStdReminderCtrl;
using FuelStrings;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace FuelBackupCtrl
{
    public partial class MaintenanceCtrl : StdReminderCtrl
    {

        /// <summary>
        /// Prefix of the suggested backup file name offered in the save dialog.
        /// </summary>
        private const string constBackupRoot = "FuelWiseBackup";

        private const string constDBName = "FuelWiseVB";

        /// <summary>
        /// Set by MaintenanceCtrl_CreateMessages to pick which message is shown; not read by the
        /// button handlers.
        /// </summary>
        private bool bShouldBackup;

        private bool bShouldShrink;

        public MaintenanceCtrl()
            : base()
        {
            // Handlers are attached before InitializeComponent, so they are in place before the
            // base class can raise either event.
            base.CreateMessages += MaintenanceCtrl_CreateMessages;
            base.Load += MaintenanceCtrl_Load;
            bShouldBackup = false;
            bShouldShrink = false;
            this.InitializeComponent();
        }

        /// <summary>
        /// The shrink and the LastCompactDate update go to the server as one batch on the shared
        /// connection.
        /// </summary>
        private void ShrinkDatabase()
        {
            SqlCommand cmdMyShrinkDatabase = new SqlCommand();
            // Going through ToString and back with Conversions.ToDate stores the current time at
            // the precision of the default string form, which drops fractions of a second.
            string strDTS = DateAndTime.Now.ToString();
            // The shrink and the date update travel in one batch, so if the shrink raises an error
            // the exception reaches the click handler's catch block.
            cmdMyShrinkDatabase.CommandText = "dbcc shrinkdatabase(FuelWiseVB);" + "Update SystemControlTable Set [LastCompactDate] = @LastCompactDate;";
            cmdMyShrinkDatabase.Parameters.AddWithValue("@LastCompactDate", Conversions.ToDate(strDTS));
            cmdMyShrinkDatabase.Connection = ConnectionClass.SQLConnection;
            cmdMyShrinkDatabase.ExecuteNonQuery();
            cmdMyShrinkDatabase = null;
        }

        /// <summary>
        /// Returns false only when the user cancels the save dialog, in which case no SQL runs; SQL
        /// errors propagate as exceptions to the caller.
        /// </summary>
        private bool BackupDatabase()
        {
            SqlCommand cmdMyBackupDatabase;
            SaveFileDialog saveFileDialog1 = new SaveFileDialog();
            cmdMyBackupDatabase = new SqlCommand();
            string strDTS1 = DateAndTime.Now.ToString();
            // Appends the short time to the full timestamp so the suggested name differs between
            // backups made the same day.
            string strDTS2 = strDTS1 + "-" + Strings.FormatDateTime(DateAndTime.Now, DateFormat.ShortTime);
            strDTS2 = strDTS2.Replace("/", "-");
            strDTS2 = strDTS2.Replace(".", "-");
            strDTS2 = strDTS2.Replace("-", "-");
            // Separators such as slash and colon cannot appear in a Windows file name, so each is
            // turned into a hyphen; a time like 2:05 PM ends up as 2-05-PM.
            strDTS2 = strDTS2.Replace(":", "-");
            strDTS2 = strDTS2.Replace(" ", "-");
            strDTS2 = strDTS2.Replace(";", "-");
            // The backup file need not exist yet, but its folder must.
            saveFileDialog1.CheckFileExists = false;
            saveFileDialog1.CheckPathExists = true;
            saveFileDialog1.FileName = constBackupRoot + "-" + strDTS2 + ".dat";
            saveFileDialog1.Filter = "SQL Backup files (*.dat)|*.dat";
            saveFileDialog1.RestoreDirectory = true;
            if (saveFileDialog1.ShowDialog(this.ParentForm) == DialogResult.OK)
            {
                // BACKUP TO DISK resolves the path on the SQL Server machine, so the chosen file
                // only lands on this PC when the server runs here; INIT overwrites any backup sets
                // already in that file.
                cmdMyBackupDatabase.CommandText = "Backup Database FuelWiseVB TO Disk = @BackupFile With Blocksize = 512, DESCRIPTION = 'FuelWise VB Backup', INIT;" + "Update SystemControlTable Set [LastBackupDate] = @LastBackupDate;";
                cmdMyBackupDatabase.Parameters.AddWithValue("@BackupFile", saveFileDialog1.FileName);
                cmdMyBackupDatabase.Parameters.AddWithValue("@LastBackupDate", Conversions.ToDate(strDTS1));
                cmdMyBackupDatabase.Connection = ConnectionClass.SQLConnection;
                cmdMyBackupDatabase.ExecuteNonQuery();
                return true;
            }
            else
            {
                return false;
            }
        }

        private void MaintenanceCtrl_CreateMessages()
        {
            // Called before BackupDays, ShrinkDays and the two last dates are read below.
            this.ExecuteSysCtrlSelect();
            // A zero or negative interval turns the backup reminder off.
            if (BackupDays <= 0)
            {
                this.bShouldBackup = false;
            }
            else if (DateTime.Compare(DateAndTime.Today, DateAndTime.DateAdd(DateInterval.Day, (double)BackupDays, LastBackupDate)) <= 0)
            {
                this.bShouldBackup = false;
            }
            else
            {
                this.bShouldBackup = true;
            }

            if (ShrinkDays <= 0)
            {
                this.bShouldShrink = false;
            }
            else if (DateTime.Compare(DateAndTime.Today, DateAndTime.DateAdd(DateInterval.Day, (double)ShrinkDays, LastShrinkDate)) <= 0)
            {
                this.bShouldShrink = false;
            }
            else
            {
                this.bShouldShrink = true;
            }

            // Precedence is both, then shrink alone, then backup alone, so exactly one of the four
            // messages is chosen.
            if (this.bShouldBackup & this.bShouldShrink)
            {
                this.DetailMessage = clsMessageText.BackupAndShrinkNow();
                lblMaitenanceMessage.Text = clsMessageText.BackupAndShrinkNowLong();
                this.RequiresAction = true;
            }
            else if (this.bShouldShrink)
            {
                this.DetailMessage = clsMessageText.ShrinkNow();
                lblMaitenanceMessage.Text = clsMessageText.ShrinkNowLong();
                this.RequiresAction = true;
            }
            else if (this.bShouldBackup)
            {
                this.DetailMessage = clsMessageText.BackupNow();
                lblMaitenanceMessage.Text = clsMessageText.BackupNowLong();
                this.RequiresAction = true;
            }
            else
            {
                this.DetailMessage = clsMessageText.NoActionRequired();
                lblMaitenanceMessage.Text = clsMessageText.NoMaintenanceRequired();
                this.RequiresAction = false;
            }

            // The due-status text is followed by a blank line and then the last backup and shrink
            // dates, whichever branch was taken above.
            lblMaitenanceMessage.Text = lblMaitenanceMessage.Text + "\r\n" + "\r\n";
            lblMaitenanceMessage.Text = lblMaitenanceMessage.Text + clsMessageText.LastBackup() + Conversions.ToString(LastBackupDate) + "\r\n";
            lblMaitenanceMessage.Text = lblMaitenanceMessage.Text + clsMessageText.LastShrink() + Conversions.ToString(LastShrinkDate);
            // Forces an immediate repaint so the new text appears before any later work on the UI
            // thread.
            lblMaitenanceMessage.Refresh();
        }

        private void MaintenanceCtrl_Load(object sender, EventArgs e)
        {
            btnBackupAndShrinkNow.Text = clsButtonLabels.BackupAndShrinkButton();
            btnBackupNow.Text = clsButtonLabels.BackupNowButton();
            btnShrinkNow.Text = clsButtonLabels.ShrinkNowButton();
            // Placeholder text shown until CreateMessages writes the computed status.
            lblMaitenanceMessage.Text = clsMessageText.NoMaintenanceRequired();
            lblMaitenanceTitle.Text = clsMessageText.MaintenanceTitle();
        }
        private void btnShrinkNow_Click(object sender, EventArgs e)
        {
            try
            {
                this.Cursor = Cursors.WaitCursor;
                this.ShrinkDatabase();
                MessageBox.Show(clsMessageText.ShrinkComplete(), clsMessageText.MessageBoxTitle(), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1);
            }
            catch (Exception ex)
            {
                // SetProjectError and ClearProjectError keep the Visual Basic Err object in step
                // with the caught exception.
                ProjectData.SetProjectError(ex);
                MessageBox.Show(ex.ToString(), clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1);
                ProjectData.ClearProjectError();
            }
            finally
            {
                // Runs after success, error or cancel alike, so the reminder text and dates are
                // reloaded on every path.
                this.UpdateMessage();
                this.Cursor = Cursors.Default;
            }
        }

        private void btnBackupNow_Click(object sender, EventArgs e)
        {
            try
            {
                this.Cursor = Cursors.WaitCursor;
                // A cancelled save dialog is reported as a backup not performed rather than as an
                // error.
                if (this.BackupDatabase())
                {
                    MessageBox.Show(clsMessageText.BackupComplete(), clsMessageText.MessageBoxTitle(), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1);
                }
                else
                {
                    MessageBox.Show(clsMessageText.BackupNotPerformed(), clsMessageText.MessageBoxTitle(), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1);
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MessageBox.Show(ex.ToString(), clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1);
                ProjectData.ClearProjectError();
            }
            finally
            {
                this.UpdateMessage();
                this.Cursor = Cursors.Default;
            }
        }

        private void btnBackupAndShrinkNow_Click(object sender, EventArgs e)
        {
            try
            {
                this.Cursor = Cursors.WaitCursor;
                // The shrink runs only after a backup succeeded; a cancelled dialog or an
                // exception from the backup means no shrink is attempted.
                if (!this.BackupDatabase())
                {
                    MessageBox.Show(clsMessageText.BackupNotPerformed(), clsMessageText.MessageBoxTitle(), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1);
                }
                else
                {
                    this.ShrinkDatabase();
                    MessageBox.Show(clsMessageText.ShrinkBackupComplete(), clsMessageText.MessageBoxTitle(), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1);
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                MessageBox.Show(ex.ToString(), clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1);
                ProjectData.ClearProjectError();
            }
            finally
            {
                this.UpdateMessage();
                this.Cursor = Cursors.Default;
            }
        }
    }
}
