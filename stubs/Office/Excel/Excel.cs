// Stand-in for the Microsoft Excel object library (Microsoft.Office.Interop.Excel). Excel itself
// cannot be had here: the workbooks are kept in memory by ClosedXML, SaveAs writes a real .xlsx
// package (also under an .xls name, as Excel does when SaveAs is given no file format) or a .csv
// file, and Workbooks.Open reads one back. Application carries the ProgId "Excel.Application",
// so CreateObject("Excel.Application") finds it. Only the members the programs call are here.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Text;
using ClosedXML.Excel;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlFileFormat { xlCSV = 6, xlWorkbookNormal = -4143, xlOpenXMLWorkbook = 51, xlExcel8 = 56 }
    public enum XlSaveAsAccessMode { xlExclusive = 3, xlNoChange = 1, xlShared = 2 }
    public enum XlPasteType { xlPasteAll = -4104, xlPasteValues = -4163, xlPasteFormats = -4122 }
    public enum XlPasteSpecialOperation { xlPasteSpecialOperationNone = -4142 }
    public enum XlHAlign { xlHAlignCenter = -4108, xlHAlignGeneral = 1, xlHAlignLeft = -4131, xlHAlignRight = -4152 }
    public enum XlVAlign { xlVAlignBottom = -4107, xlVAlignCenter = -4108, xlVAlignTop = -4160 }
    public enum XlLineStyle { xlContinuous = 1, xlLineStyleNone = -4142 }
    public enum XlBorderWeight { xlHairline = 1, xlThin = 2, xlMedium = -4138, xlThick = 4 }
    public enum XlColorIndex { xlColorIndexAutomatic = -4105, xlColorIndexNone = -4142 }

    [ComVisible(true), ProgId("Excel.Application")]
    public class Application
    {
        internal Range Clipboard;

        public Application() { Workbooks = new Workbooks(this); }

        public Workbooks Workbooks { get; private set; }

        public Workbook ActiveWorkbook { get; internal set; }

        public object ActiveSheet => ActiveWorkbook?.ActiveSheet;

        public Sheets Sheets => Active().Worksheets;

        public Range Cells => ((Worksheet)Active().ActiveSheet).Cells;

        public bool Visible { get; set; }

        public bool DisplayAlerts { get; set; }

        public void Quit()
        {
            Clipboard = null;
            Workbooks.Clear();
        }

        Workbook Active() => ActiveWorkbook ?? throw new COMException("No workbook is open.");

        internal static bool Given(object value) => value != null && !(value is Missing);
    }

    public class Workbooks : IEnumerable
    {
        private readonly Application app;
        private readonly List<Workbook> books = new List<Workbook>();

        internal Workbooks(Application app) { this.app = app; }

        public int Count => books.Count;

        public Workbook this[object Index] => Index is string name ? books.First(b => string.Equals(b.Name, name, StringComparison.OrdinalIgnoreCase)) : books[Convert.ToInt32(Index) - 1];

        /// <summary>A new workbook with three empty sheets.</summary>
        public Workbook Add(object Template = null)
        {
            var book = new XLWorkbook();
            for (int i = 1; i <= 3; i++) book.AddWorksheet("Sheet" + i);
            return Register(new Workbook(app, book, null, "Book" + (books.Count + 1)));
        }

        public Workbook Open(string Filename, object UpdateLinks = null, object ReadOnly = null, object Format = null, object Password = null,
            object WriteResPassword = null, object IgnoreReadOnlyRecommended = null, object Origin = null, object Delimiter = null, object Editable = null,
            object Notify = null, object Converter = null, object AddToMru = null, object Local = null, object CorruptLoad = null)
        {
            string path = Path.GetFullPath(Filename);
            XLWorkbook book;
            if (Path.GetExtension(path).Equals(".csv", StringComparison.OrdinalIgnoreCase))
            {
                book = new XLWorkbook();
                var sheet = book.AddWorksheet(SheetName(Path.GetFileNameWithoutExtension(path)));
                int r = 0;
                foreach (var line in File.ReadAllLines(path))
                {
                    r++;
                    int c = 0;
                    foreach (var field in Csv.Split(line)) sheet.Cell(r, ++c).Value = double.TryParse(field, NumberStyles.Float, CultureInfo.CurrentCulture, out var number) ? number : (XLCellValue)field;
                }
            }
            else
            {
                book = new XLWorkbook(new MemoryStream(File.ReadAllBytes(path)));
            }
            return Register(new Workbook(app, book, path, Path.GetFileName(path)));
        }

        Workbook Register(Workbook book)
        {
            books.Add(book);
            app.ActiveWorkbook = book;
            return book;
        }

        internal void Remove(Workbook book)
        {
            books.Remove(book);
            if (app.ActiveWorkbook == book) app.ActiveWorkbook = books.LastOrDefault();
        }

        internal void Clear()
        {
            foreach (var book in books) book.Book.Dispose();
            books.Clear();
            app.ActiveWorkbook = null;
        }

        static string SheetName(string name) => name.Length > 31 ? name.Substring(0, 31) : name;

        public IEnumerator GetEnumerator() => books.ToList().GetEnumerator();
    }

    public class Workbook
    {
        internal readonly Application App;
        internal readonly XLWorkbook Book;
        internal Worksheet Active;

        internal Workbook(Application app, XLWorkbook book, string fullName, string name)
        {
            App = app;
            Book = book;
            FullName = fullName;
            Name = name;
            Worksheets = new Sheets(this);
            Active = Worksheets.Find(book.Worksheets.First());
        }

        public string Name { get; private set; }

        public string FullName { get; private set; }

        public Sheets Worksheets { get; private set; }

        public Sheets Sheets => Worksheets;

        public object ActiveSheet => Active;

        /// <summary>A .csv name (or xlCSV) writes the active sheet as comma-separated text; any other
        /// name gets the workbook package, as Excel writes when no file format is given.</summary>
        public void SaveAs(object Filename, object FileFormat = null, object Password = null, object WriteResPassword = null,
            object ReadOnlyRecommended = null, object CreateBackup = null, XlSaveAsAccessMode AccessMode = XlSaveAsAccessMode.xlNoChange,
            object ConflictResolution = null, object AddToMru = null, object TextCodepage = null, object TextVisualLayout = null, object Local = null)
        {
            string path = Path.GetFullPath(Convert.ToString(Filename));
            bool csv = Application.Given(FileFormat)
                ? Convert.ToInt32(FileFormat) == (int)XlFileFormat.xlCSV
                : Path.GetExtension(path).Equals(".csv", StringComparison.OrdinalIgnoreCase);
            if (csv) WriteCsv(path);
            else using (var stream = File.Create(path)) Book.SaveAs(stream);
            FullName = path;
            Name = Path.GetFileName(path);
        }

        public void Save()
        {
            if (FullName == null) throw new COMException("The workbook has never been saved.");
            SaveAs(FullName);
        }

        public void Close(object SaveChanges = null, object Filename = null, object RouteWorkbook = null)
        {
            if (Application.Given(Filename)) SaveAs(Filename);
            else if (Application.Given(SaveChanges) && Convert.ToBoolean(SaveChanges)) Save();
            App.Workbooks.Remove(this);
            Book.Dispose();
        }

        public void Unprotect(object Password = null)
        {
            if (Book.IsProtected) Book.Unprotect(Application.Given(Password) ? Convert.ToString(Password) : null);
        }

        void WriteCsv(string path)
        {
            var sheet = Active.Sheet;
            var used = sheet.RangeUsed();
            var text = new StringBuilder();
            if (used != null)
                foreach (var row in used.Rows())
                    text.AppendLine(string.Join(",", row.Cells().Select(c => Csv.Quote(c.GetFormattedString()))));
            File.WriteAllText(path, text.ToString());
        }
    }

    public class Sheets : IEnumerable
    {
        private readonly Workbook book;
        private readonly List<Worksheet> sheets = new List<Worksheet>();

        internal Sheets(Workbook book) { this.book = book; }

        public int Count => book.Book.Worksheets.Count;

        public object this[object Index]
        {
            get
            {
                var xl = Index is string name ? book.Book.Worksheet(name) : book.Book.Worksheet(Convert.ToInt32(Index));
                return Find(xl);
            }
        }

        /// <summary>Adds a sheet before the active one (or before/after the sheet given) and makes it active.</summary>
        public object Add(object Before = null, object After = null, object Count = null, object Type = null)
        {
            int position = Application.Given(After) ? ((Worksheet)After).Sheet.Position + 1
                : Application.Given(Before) ? ((Worksheet)Before).Sheet.Position
                : book.Active?.Sheet.Position ?? 1;
            int n = this.Count + 1;
            while (book.Book.Worksheets.Contains("Sheet" + n)) n++;
            var sheet = Find(book.Book.Worksheets.Add("Sheet" + n, position));
            book.Active = sheet;
            return sheet;
        }

        internal Worksheet Find(IXLWorksheet xl)
        {
            var sheet = sheets.FirstOrDefault(s => s.Sheet == xl);
            if (sheet == null) sheets.Add(sheet = new Worksheet(book, xl));
            return sheet;
        }

        internal void Remove(Worksheet sheet)
        {
            sheets.Remove(sheet);
            if (book.Active == sheet) book.Active = Find(book.Book.Worksheets.First());
        }

        public IEnumerator GetEnumerator() => book.Book.Worksheets.Select(Find).ToList().GetEnumerator();
    }

    public class Worksheet
    {
        internal const int MaxRow = 1048576, MaxColumn = 16384;
        internal readonly Workbook Book;
        internal readonly IXLWorksheet Sheet;

        internal Worksheet(Workbook book, IXLWorksheet sheet)
        {
            Book = book;
            Sheet = sheet;
        }

        public string Name { get => Sheet.Name; set => Sheet.Name = value; }

        public Range Cells => new Range(this, 1, 1, MaxRow, MaxColumn);

        public Range Columns => Cells;

        public Range Rows => Cells;

        public Range UsedRange
        {
            get
            {
                var used = Sheet.RangeUsed();
                if (used == null) return new Range(this, 1, 1, 1, 1);
                return new Range(this, used.RangeAddress.FirstAddress.RowNumber, used.RangeAddress.FirstAddress.ColumnNumber,
                    used.RangeAddress.LastAddress.RowNumber, used.RangeAddress.LastAddress.ColumnNumber);
            }
        }

        /// <summary>Range(cell) or Range(cell1, cell2); a cell is a Range or an address such as "A1".</summary>
        public Range Range(object Cell1, object Cell2 = null)
        {
            var first = AsRange(Cell1);
            var last = Application.Given(Cell2) ? AsRange(Cell2) : first;
            return new Range(this, Math.Min(first.R1, last.R1), Math.Min(first.C1, last.C1), Math.Max(first.R2, last.R2), Math.Max(first.C2, last.C2));
        }

        public void Delete()
        {
            Book.Worksheets.Remove(this);
            Sheet.Delete();
        }

        public void Unprotect(object Password = null)
        {
            if (Sheet.IsProtected) Sheet.Unprotect(Application.Given(Password) ? Convert.ToString(Password) : null);
        }

        Range AsRange(object cell)
        {
            if (cell is Range range) return range;
            var address = Sheet.Range(Convert.ToString(cell)).RangeAddress;
            return new Range(this, address.FirstAddress.RowNumber, address.FirstAddress.ColumnNumber, address.LastAddress.RowNumber, address.LastAddress.ColumnNumber);
        }
    }

    public class Range : IEnumerable
    {
        internal readonly Worksheet Sheet;
        internal readonly int R1, C1, R2, C2;

        internal Range(Worksheet sheet, int r1, int c1, int r2, int c2)
        {
            Sheet = sheet;
            R1 = r1; C1 = c1; R2 = r2; C2 = c2;
        }

        bool WholeRows => C1 == 1 && C2 == Worksheet.MaxColumn;
        bool WholeColumns => R1 == 1 && R2 == Worksheet.MaxRow;
        IXLWorksheet Xl => Sheet.Sheet;

        /// <summary>The cell at (row, column), counted from this range's top-left cell; setting it sets
        /// the cell's value.</summary>
        public object this[object RowIndex, object ColumnIndex = null]
        {
            get { return Cell(RowIndex, ColumnIndex); }
            set { Cell(RowIndex, ColumnIndex).Value = value; }
        }

        Range Cell(object row, object column)
        {
            int r = R1 + Convert.ToInt32(row) - 1, c = C1 + (Application.Given(column) ? Convert.ToInt32(column) : 1) - 1;
            return new Range(Sheet, r, c, r, c);
        }

        public int Row => R1;

        public int Column => C1;

        public object Value
        {
            get
            {
                if (R1 == R2 && C1 == C2) return ToObject(Xl.Cell(R1, C1).Value);
                var values = new object[R2 - R1 + 1, C2 - C1 + 1];
                for (int r = R1; r <= R2; r++)
                    for (int c = C1; c <= C2; c++) values[r - R1, c - C1] = ToObject(Xl.Cell(r, c).Value);
                return values;
            }
            set
            {
                var cellValue = value == null || value is DBNull || value is Missing ? Blank.Value : XLCellValue.FromObject(value, CultureInfo.CurrentCulture);
                if (R1 == R2 && C1 == C2) Xl.Cell(R1, C1).Value = cellValue;
                else XlRange().Value = cellValue;
            }
        }

        public object NumberFormat
        {
            get { return Style().NumberFormat.Format; }
            set { Style().NumberFormat.Format = Convert.ToString(value); }
        }

        public Font Font => new Font(this);

        public Interior Interior => new Interior(this);

        public Range EntireRow => new Range(Sheet, R1, 1, R2, Worksheet.MaxColumn);

        public Range EntireColumn => new Range(Sheet, 1, C1, Worksheet.MaxRow, C2);

        public object ColumnWidth
        {
            get { return Xl.Column(C1).Width; }
            set { Xl.Columns(C1, C2).Width = Convert.ToDouble(value); }
        }

        public object HorizontalAlignment
        {
            get { return Style().Alignment.Horizontal; }
            set
            {
                switch (Convert.ToInt32(value))
                {
                    case (int)XlHAlign.xlHAlignCenter: Style().Alignment.Horizontal = XLAlignmentHorizontalValues.Center; break;
                    case (int)XlHAlign.xlHAlignLeft: Style().Alignment.Horizontal = XLAlignmentHorizontalValues.Left; break;
                    case (int)XlHAlign.xlHAlignRight: Style().Alignment.Horizontal = XLAlignmentHorizontalValues.Right; break;
                    case (int)XlHAlign.xlHAlignGeneral: Style().Alignment.Horizontal = XLAlignmentHorizontalValues.General; break;
                }
            }
        }

        public object VerticalAlignment
        {
            get { return Style().Alignment.Vertical; }
            set
            {
                switch (Convert.ToInt32(value))
                {
                    case (int)XlVAlign.xlVAlignBottom: Style().Alignment.Vertical = XLAlignmentVerticalValues.Bottom; break;
                    case (int)XlVAlign.xlVAlignCenter: Style().Alignment.Vertical = XLAlignmentVerticalValues.Center; break;
                    case (int)XlVAlign.xlVAlignTop: Style().Alignment.Vertical = XLAlignmentVerticalValues.Top; break;
                }
            }
        }

        public object WrapText
        {
            get { return Style().Alignment.WrapText; }
            set { Style().Alignment.WrapText = Convert.ToBoolean(value); }
        }

        public object Merge(object Across = null)
        {
            XlRange().Merge();
            return null;
        }

        public object BorderAround(object LineStyle = null, XlBorderWeight Weight = XlBorderWeight.xlThin, XlColorIndex ColorIndex = XlColorIndex.xlColorIndexAutomatic, object Color = null)
        {
            var style = Application.Given(LineStyle) && Convert.ToInt32(LineStyle) == (int)XlLineStyle.xlLineStyleNone ? XLBorderStyleValues.None
                : Weight == XlBorderWeight.xlMedium ? XLBorderStyleValues.Medium
                : Weight == XlBorderWeight.xlThick ? XLBorderStyleValues.Thick
                : Weight == XlBorderWeight.xlHairline ? XLBorderStyleValues.Hair : XLBorderStyleValues.Thin;
            XlRange().Style.Border.OutsideBorder = style;
            var color = ExcelColor((int)ColorIndex);
            if (color != null) XlRange().Style.Border.OutsideBorderColor = color;
            return null;
        }

        /// <summary>Fits the width of the range's columns to their contents.</summary>
        public object AutoFit()
        {
            if (WholeColumns && WholeRows) Xl.Columns().AdjustToContents();
            else if (WholeRows) Xl.Rows(R1, R2).AdjustToContents();
            else Xl.Columns(C1, C2).AdjustToContents();
            return null;
        }

        /// <summary>Copies to the destination range, or (with none) to the clipboard for PasteSpecial.</summary>
        public object Copy(object Destination = null)
        {
            if (Application.Given(Destination)) ((Range)Destination).PasteFrom(this, false);
            else Sheet.Book.App.Clipboard = this;
            return true;
        }

        public object PasteSpecial(XlPasteType Paste = XlPasteType.xlPasteAll, XlPasteSpecialOperation Operation = XlPasteSpecialOperation.xlPasteSpecialOperationNone, object SkipBlanks = null, object Transpose = null)
        {
            var source = Sheet.Book.App.Clipboard ?? throw new COMException("Nothing has been copied.");
            PasteFrom(source, Paste == XlPasteType.xlPasteValues);
            return null;
        }

        void PasteFrom(Range source, bool valuesOnly)
        {
            if (!valuesOnly)
            {
                Xl.Cell(R1, C1).CopyFrom(source.XlRange());
                return;
            }
            for (int r = source.R1; r <= source.R2; r++)
                for (int c = source.C1; c <= source.C2; c++)
                    Xl.Cell(R1 + r - source.R1, C1 + c - source.C1).Value = source.Xl.Cell(r, c).Value;
        }

        internal IXLRange XlRange() => Xl.Range(R1, C1, R2, C2);

        internal IXLStyle Style()
        {
            if (WholeRows && WholeColumns) return Xl.Style;
            if (WholeColumns) return Xl.Columns(C1, C2).Style;
            if (WholeRows) return Xl.Rows(R1, R2).Style;
            return XlRange().Style;
        }

        /// <summary>Colour of an entry of Excel's 56-colour palette (ColorIndex); null for automatic or none.</summary>
        internal static XLColor ExcelColor(int index) => index >= 1 && index <= 56 ? XLColor.FromIndex(index + 7) : null;

        static object ToObject(XLCellValue value)
        {
            switch (value.Type)
            {
                case XLDataType.Blank: return null;
                case XLDataType.Boolean: return value.GetBoolean();
                case XLDataType.Number: return value.GetNumber();
                case XLDataType.DateTime: return value.GetDateTime();
                case XLDataType.TimeSpan: return value.GetTimeSpan();
                default: return value.ToString();
            }
        }

        public IEnumerator GetEnumerator()
        {
            for (int r = R1; r <= R2; r++)
                for (int c = C1; c <= C2; c++) yield return new Range(Sheet, r, c, r, c);
        }
    }

    public class Font
    {
        private readonly Range range;

        internal Font(Range range) { this.range = range; }

        public object Bold
        {
            get { return range.Style().Font.Bold; }
            set { range.Style().Font.Bold = Convert.ToBoolean(value); }
        }

        public object ColorIndex
        {
            get { return null; }
            set
            {
                var color = Range.ExcelColor(Convert.ToInt32(value));
                if (color != null) range.Style().Font.FontColor = color;
            }
        }
    }

    public class Interior
    {
        private readonly Range range;

        internal Interior(Range range) { this.range = range; }

        public object ColorIndex
        {
            get { return null; }
            set
            {
                var color = Range.ExcelColor(Convert.ToInt32(value));
                if (color != null) range.Style().Fill.BackgroundColor = color;
                else range.Style().Fill.PatternType = XLFillPatternValues.None;
            }
        }
    }

    static class Csv
    {
        internal static string Quote(string field) =>
            field.IndexOfAny(new[] { ',', '"', '\r', '\n' }) < 0 ? field : "\"" + field.Replace("\"", "\"\"") + "\"";

        internal static IEnumerable<string> Split(string line)
        {
            var field = new StringBuilder();
            bool quoted = false;
            for (int i = 0; i < line.Length; i++)
            {
                char ch = line[i];
                if (quoted && ch == '"' && i + 1 < line.Length && line[i + 1] == '"') { field.Append('"'); i++; }
                else if (ch == '"') quoted = !quoted;
                else if (ch == ',' && !quoted) { yield return field.ToString(); field.Clear(); }
                else field.Append(ch);
            }
            yield return field.ToString();
        }
    }
}
