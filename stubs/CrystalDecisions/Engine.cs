// Plain stand-in for the commercial report engine, written from the calls the program makes; it
// is not that product and renders no layout files. A ReportDocument keeps what the program hands
// it (the data table, text objects, suppressed sections, parameter values); the viewer in
// Viewer.cs shows that content and PrintToPrinter prints it. Only the members the program uses
// are public.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Text;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : Component
    {
        // Sections are taken by position (0 to 10) by the program's report wrappers.
        private const int SectionCount = 11;

        private readonly ReportDefinition reportDefinition = new ReportDefinition(SectionCount);
        private readonly DataDefinition dataDefinition = new DataDefinition();
        private readonly Database database = new Database();
        private readonly PrintOptions printOptions = new PrintOptions();
        private readonly ReadOnlyCollection<ReportDocument> subreports =
            new ReadOnlyCollection<ReportDocument>(new List<ReportDocument>());
        private readonly List<KeyValuePair<string, object>> parameterValues = new List<KeyValuePair<string, object>>();
        private DataTable dataSource;

        public ReportDefinition ReportDefinition
        {
            get { return reportDefinition; }
        }

        public DataDefinition DataDefinition
        {
            get { return dataDefinition; }
        }

        public Database Database
        {
            get { return database; }
        }

        public ReadOnlyCollection<ReportDocument> Subreports
        {
            get { return subreports; }
        }

        public PrintOptions PrintOptions
        {
            get { return printOptions; }
        }

        /// <summary>The rows come from the data table, so logon details are not needed.</summary>
        public void SetDatabaseLogon(string user, string password, string server, string database, bool ignoreCase)
        {
        }

        public void SetDataSource(DataTable dataTable)
        {
            dataSource = dataTable;
        }

        public void SetParameterValue(string name, object value)
        {
            int i = parameterValues.FindIndex(p => string.Equals(p.Key, name, StringComparison.OrdinalIgnoreCase));
            var entry = new KeyValuePair<string, object>(name, value);
            if (i < 0)
                parameterValues.Add(entry);
            else
                parameterValues[i] = entry;
        }

        /// <summary>Keeps the content: the program hands the same document out again after a
        /// viewer closed it.</summary>
        public void Close()
        {
        }

        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
        {
            var settings = new PrinterSettings();
            if (!string.IsNullOrEmpty(printOptions.PrinterName))
                settings.PrinterName = printOptions.PrinterName;
            settings.Copies = (short)Math.Max(1, nCopies);
            settings.Collate = collated;
            Print(settings, startPageN, endPageN);
        }

        /// <summary>Prints the content and the rows to the printer of these settings (also the
        /// viewer's Print button).</summary>
        internal void Print(PrinterSettings settings, int startPageN, int endPageN)
        {
            var lines = new List<string>(ContentLines());
            if (dataSource != null)
            {
                var header = new StringBuilder();
                foreach (DataColumn c in dataSource.Columns)
                    header.Append(c.ColumnName).Append('\t');
                lines.Add(header.ToString());
                foreach (DataRow row in dataSource.Rows)
                    lines.Add(string.Join("\t", Array.ConvertAll(row.ItemArray, v => Convert.ToString(v))));
            }

            using (var doc = new PrintDocument())
            using (var font = new Font(FontFamily.GenericMonospace, 8f))
            {
                doc.PrinterSettings = settings;

                int next = 0;
                int page = 1;
                doc.BeginPrint += (s, e) => { next = 0; page = 1; };
                doc.PrintPage += (s, e) =>
                {
                    float lineHeight = font.GetHeight(e.Graphics);
                    int perPage = Math.Max(1, (int)(e.MarginBounds.Height / lineHeight));
                    // Pages before the chosen first page are skipped.
                    while (startPageN > 1 && page < startPageN && next < lines.Count)
                    {
                        next += perPage;
                        page++;
                    }
                    float y = e.MarginBounds.Top;
                    for (int n = 0; n < perPage && next < lines.Count; n++, next++)
                    {
                        e.Graphics.DrawString(lines[next].Replace("\t", "   "), font, Brushes.Black, e.MarginBounds.Left, y);
                        y += lineHeight;
                    }
                    e.HasMorePages = next < lines.Count && (endPageN <= 0 || page < endPageN);
                    page++;
                };
                doc.Print();
            }
        }

        /// <summary>The text objects of the unsuppressed sections in section order, then the
        /// parameter values.</summary>
        internal IEnumerable<string> ContentLines()
        {
            foreach (Section section in reportDefinition.Sections)
            {
                if (section.SectionFormat.EnableSuppress)
                    continue;
                foreach (TextObject text in section.ReportObjects.All)
                {
                    if (!string.IsNullOrEmpty(text.Text))
                        yield return text.Text;
                }
            }
            foreach (var p in parameterValues)
                yield return p.Key + ": " + Convert.ToString(p.Value);
        }

        internal DataTable DataSource
        {
            get { return dataSource; }
        }
    }

    /// <summary>Base of the program's typed report wrappers.</summary>
    public class ReportClass : ReportDocument
    {
        private string resourceName;
        private bool newGenerator;
        private string fullResourceName;

        public ReportClass()
        {
        }

        public virtual string ResourceName
        {
            get { return resourceName; }
            set { resourceName = value; }
        }

        public virtual bool NewGenerator
        {
            get { return newGenerator; }
            set { newGenerator = value; }
        }

        public virtual string FullResourceName
        {
            get { return fullResourceName; }
            set { fullResourceName = value; }
        }
    }

    public class ReportDefinition
    {
        private readonly ReadOnlyCollection<Section> sections;

        internal ReportDefinition(int count)
        {
            var list = new List<Section>();
            for (int i = 0; i < count; i++)
                list.Add(new Section());
            sections = new ReadOnlyCollection<Section>(list);
        }

        public ReadOnlyCollection<Section> Sections
        {
            get { return sections; }
        }
    }

    public class Section
    {
        private readonly ReportObjects reportObjects = new ReportObjects();
        private readonly SectionFormat sectionFormat = new SectionFormat();

        internal Section()
        {
        }

        public ReportObjects ReportObjects
        {
            get { return reportObjects; }
        }

        public SectionFormat SectionFormat
        {
            get { return sectionFormat; }
        }
    }

    public class SectionFormat
    {
        internal SectionFormat()
        {
        }

        public bool EnableSuppress { get; set; }
    }

    /// <summary>The named objects of a section. There are no layout files, so an object is
    /// created on first use of its name.</summary>
    public class ReportObjects
    {
        private readonly List<TextObject> objects = new List<TextObject>();
        private readonly Dictionary<string, TextObject> byName =
            new Dictionary<string, TextObject>(StringComparer.OrdinalIgnoreCase);

        internal ReportObjects()
        {
        }

        public TextObject this[string name]
        {
            get
            {
                TextObject obj;
                if (!byName.TryGetValue(name, out obj))
                {
                    obj = new TextObject();
                    byName.Add(name, obj);
                    objects.Add(obj);
                }
                return obj;
            }
        }

        internal IEnumerable<TextObject> All
        {
            get { return objects; }
        }
    }

    public class TextObject
    {
        internal TextObject()
        {
        }

        public string Text { get; set; }
    }

    public class DataDefinition
    {
        private readonly ReadOnlyCollection<IParameterField> parameterFields;

        internal DataDefinition()
        {
            var list = new List<IParameterField>();
            for (int i = 0; i < 4; i++)
                list.Add(new ParameterField());
            parameterFields = new ReadOnlyCollection<IParameterField>(list);
        }

        public ReadOnlyCollection<IParameterField> ParameterFields
        {
            get { return parameterFields; }
        }

        private class ParameterField : IParameterField
        {
        }
    }

    /// <summary>The report's tables: none, as the rows come from SetDataSource.</summary>
    public class Database
    {
        private readonly ReadOnlyCollection<Table> tables = new ReadOnlyCollection<Table>(new List<Table>());

        internal Database()
        {
        }

        public ReadOnlyCollection<Table> Tables
        {
            get { return tables; }
        }
    }

    public class Table
    {
        private TableLogOnInfo logOnInfo = new TableLogOnInfo();

        internal Table()
        {
        }

        public TableLogOnInfo LogOnInfo
        {
            get { return logOnInfo; }
        }

        public void ApplyLogOnInfo(TableLogOnInfo info)
        {
            logOnInfo = info;
        }
    }

    public class PrintOptions
    {
        internal PrintOptions()
        {
        }

        public string PrinterName { get; set; }
    }
}
