// Stand-in for Crystal Reports for Visual Studio, namespace CrystalDecisions.CrystalReports.Engine:
// the report document that the program's typed report classes derive from. It keeps the tables
// and parameter values handed to it; the viewer and Export lay them out as a plain table (see
// Layout.cs), since the report designs themselves are not available.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : Component
    {
        internal readonly SortedDictionary<int, object> Parameters = new SortedDictionary<int, object>();

        public ReportDocument()
        {
            Database = new Database();
            Subreports = new Subreports();
            ExportOptions = new ExportOptions();
        }

        internal string Name { get; set; }

        internal string Title => Name ?? GetType().Name;

        public Database Database { get; private set; }

        public Subreports Subreports { get; private set; }

        public ExportOptions ExportOptions { get; private set; }

        /// <summary>Binds the table to the report table of the same name.</summary>
        public void SetDataSource(DataTable dataTable)
        {
            Database.Tables.Bind(dataTable);
        }

        public void SetParameterValue(int index, object val)
        {
            if (index < 0) throw new ArgumentOutOfRangeException(nameof(index), "Invalid index.");
            Parameters[index] = val;
        }

        /// <summary>Writes the report to the file and in the format set in ExportOptions.</summary>
        public void Export()
        {
            var options = ExportOptions;
            var disk = options.DestinationOptions as DiskFileDestinationOptions;
            if (options.ExportDestinationType != ExportDestinationType.DiskFile || disk == null || string.IsNullOrEmpty(disk.DiskFileName))
                throw new InvalidOperationException("Invalid export options: no disk file destination is set.");
            ReportLayout.Export(this, options.ExportFormatType, disk.DiskFileName);
        }

        public void Close()
        {
            Database.Tables.Clear();
            Parameters.Clear();
            foreach (var sub in Subreports.All) sub.Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }
    }

    /// <summary>Base of the typed report classes that Visual Studio generates from .rpt files.</summary>
    public class ReportClass : ReportDocument
    {
        public virtual string ResourceName { get; set; }
    }

    public class Database
    {
        internal Database() { Tables = new Tables(); }

        public Tables Tables { get; private set; }
    }

    public class Tables
    {
        private readonly List<Table> items = new List<Table>();

        internal Tables() { }

        public int Count => items.Count;

        internal IEnumerable<Table> All => items;

        public Table this[int index] => items[index];

        /// <summary>The layouts are missing, so a table is known by the name the program asks for.</summary>
        public Table this[string tableName]
        {
            get
            {
                var table = items.FirstOrDefault(t => string.Equals(t.Name, tableName, StringComparison.OrdinalIgnoreCase));
                if (table == null) items.Add(table = new Table(tableName));
                return table;
            }
        }

        internal void Bind(DataTable dataTable)
        {
            if (dataTable == null) throw new ArgumentNullException(nameof(dataTable));
            this[dataTable.TableName].SetDataSource(dataTable);
        }

        internal void Clear() => items.Clear();
    }

    public class Table
    {
        internal Table(string name) { Name = name; }

        public string Name { get; private set; }

        internal DataTable Data { get; private set; }

        public void SetDataSource(DataTable dataTable)
        {
            Data = dataTable ?? throw new ArgumentNullException(nameof(dataTable));
        }
    }

    /// <summary>The sub-reports a typed report declares; the program binds each by name.</summary>
    public class Subreports
    {
        private readonly List<ReportDocument> items = new List<ReportDocument>();

        internal Subreports() { }

        public int Count => items.Count;

        internal IEnumerable<ReportDocument> All => items;

        public ReportDocument this[int index] => items[index];

        public ReportDocument this[string subreportName]
        {
            get
            {
                return items.FirstOrDefault(s => string.Equals(s.Name, subreportName, StringComparison.OrdinalIgnoreCase))
                    ?? throw new ArgumentException("Invalid subreport name: " + subreportName, nameof(subreportName));
            }
        }

        /// <summary>Declares a sub-report of the layout (called by a typed report class).</summary>
        public ReportDocument Add(string subreportName)
        {
            var sub = new ReportDocument { Name = subreportName };
            items.Add(sub);
            return sub;
        }
    }
}
