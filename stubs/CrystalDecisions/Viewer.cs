// Plain stand-in for the commercial report engine's viewer control, written from the calls the
// program makes; it is not that product. It shows what the ReportDocument keeps: the text objects
// of the unsuppressed sections in section order, the parameter values, then the data rows in a
// read-only grid. ShowPrintButton shows a Print button: a print dialog, then the report printed
// to the chosen printer as ReportDocument.PrintToPrinter prints it.
using System;
using System.Linq;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    public enum ToolPanelViewType
    {
        None
    }

    public class CrystalReportViewer : Control
    {
        private readonly TextBox header = new TextBox();
        private readonly DataGridView grid = new DataGridView();
        private readonly ToolStrip toolbar = new ToolStrip();
        private object reportSource;
        private bool showPrintButton;
        private int headerHeight;

        public CrystalReportViewer()
        {
            header.Multiline = true;
            header.ReadOnly = true;
            header.ScrollBars = ScrollBars.Vertical;
            header.Dock = DockStyle.Top;
            grid.ReadOnly = true;
            grid.AllowUserToAddRows = false;
            grid.AllowUserToDeleteRows = false;
            grid.Dock = DockStyle.Fill;
            toolbar.Dock = DockStyle.Top;
            toolbar.Visible = false;
            var print = new ToolStripButton("Print");
            print.Name = "btnPrint";
            print.Click += PrintReport;
            toolbar.Items.Add(print);
            Controls.Add(grid);
            Controls.Add(header);
            Controls.Add(toolbar);
        }

        public int ActiveViewIndex { get; set; }
        public BorderStyle BorderStyle { get; set; }
        public bool DisplayStatusBar { get; set; }
        public bool DisplayBackgroundEdge { get; set; }
        public bool DisplayToolbar { get; set; }
        public bool EnableToolTips { get; set; }
        public bool ShowCloseButton { get; set; }
        public bool ShowExportButton { get; set; }
        public bool ShowGotoPageButton { get; set; }
        public bool ShowGroupTreeButton { get; set; }
        public bool ShowPageNavigateButtons { get; set; }
        public bool ShowPrintButton
        {
            get { return showPrintButton; }
            set
            {
                showPrintButton = value;
                toolbar.Visible = value;
            }
        }
        public bool ShowRefreshButton { get; set; }
        public bool ShowTextSearchButton { get; set; }
        public bool ShowZoomButton { get; set; }
        public ToolPanelViewType ToolPanelView { get; set; }

        public object ReportSource
        {
            get { return reportSource; }
            set
            {
                reportSource = value;
                var report = value as ReportDocument;
                string[] lines = report == null ? new string[0] : report.ContentLines().ToArray();
                header.Lines = lines;
                headerHeight = (lines.Length + 1) * header.Font.Height + 8;
                OnResize(EventArgs.Empty);
                grid.DataSource = report == null ? null : report.DataSource;
            }
        }

        // The heading box, which scrolls, takes at most half the viewer, so the rows show too.
        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            header.Height = Math.Min(headerHeight, Height / 2);
        }

        private void PrintReport(object sender, EventArgs e)
        {
            var report = reportSource as ReportDocument;
            if (report == null)
                return;
            using (var dialog = new PrintDialog())
            {
                if (dialog.ShowDialog(this) != DialogResult.OK)
                    return;
                try
                {
                    report.Print(dialog.PrinterSettings, 0, 0);
                }
                catch (Exception ex)
                {
                    MessageBox.Show(this, ex.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }
    }
}
