// Stand-in for the Crystal Reports engine's layout and export: with the .rpt designs missing, a
// report is laid out as plain text lines (its name, its parameter values, then each bound table
// with a header row and one line per data row), cut into pages. The viewer and the printer draw
// these pages; Export writes the same lines as PDF (PDFsharp), Excel (ClosedXML), Word (RTF),
// HTML, CSV or plain text.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using ClosedXML.Excel;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace CrystalDecisions
{
    internal enum LineKind { Title, Heading, Text, Header, Row }

    internal sealed class ReportLine
    {
        public LineKind Kind;
        public string[] Cells;     // text of each column, cut to the column width
        public object[] Values;    // the values themselves (data rows), for the spreadsheet
        public double[] X;         // left edge of each column, in points from the left margin
        public bool Bold => Kind != LineKind.Row && Kind != LineKind.Text;
        public string Text => string.Join(" ", Cells.Where(c => c.Length > 0));
    }

    internal sealed class ReportLayout
    {
        public const double Margin = 36;
        public readonly List<ReportLine> Lines = new List<ReportLine>();
        public double PageWidth = 595, PageHeight = 842, FontSize = 9;
        public int LinesPerPage;

        public double LineHeight => FontSize * 1.5;
        public int PageCount => Math.Max(1, (Lines.Count + LinesPerPage - 1) / LinesPerPage);
        public IEnumerable<ReportLine> Page(int page) => Lines.Skip(page * LinesPerPage).Take(LinesPerPage);
        public string Footer(int page) => "Page " + (page + 1) + " of " + PageCount;

        const int MaxColumnChars = 40;
        const double CharWidth = 0.6; // average glyph width, in em

        public static ReportLayout Build(ReportDocument report)
        {
            var layout = new ReportLayout();
            var sections = new List<Tuple<string, DataTable>>();
            AddSections(report, null, sections);

            // Columns as wide as their longest text; the font shrinks (and the page turns) so that
            // the widest table fits across the page.
            var widths = sections.Select(s => ColumnWidths(s.Item2)).ToList();
            int widest = Math.Max(60, widths.Select(w => w.Sum() + 2 * w.Length).DefaultIfEmpty(0).Max());
            Func<double, double> fit = width => (width - 2 * Margin) / (widest * CharWidth);
            if (fit(layout.PageWidth) < 9)
            {
                layout.PageWidth = 842;
                layout.PageHeight = 595;
            }
            layout.FontSize = Math.Max(4, Math.Min(9, fit(layout.PageWidth)));
            layout.LinesPerPage = (int)((layout.PageHeight - 2 * Margin) / layout.LineHeight) - 2;
            double charPt = layout.FontSize * CharWidth;

            layout.Add(LineKind.Title, report.Title);
            if (report.Parameters.Count > 0)
            {
                layout.Add(LineKind.Heading, "Parameters");
                foreach (var p in report.Parameters)
                    layout.Lines.Add(new ReportLine { Kind = LineKind.Text, Cells = new[] { p.Key.ToString(), Format(p.Value) }, X = new[] { 0, 4 * charPt } });
            }
            for (int s = 0; s < sections.Count; s++)
            {
                var table = sections[s].Item2;
                var w = widths[s];
                var x = new double[w.Length];
                for (int c = 1; c < w.Length; c++) x[c] = x[c - 1] + (w[c - 1] + 2) * charPt;
                layout.Add(LineKind.Heading, sections[s].Item1);
                layout.Lines.Add(new ReportLine { Kind = LineKind.Header, X = x, Cells = table.Columns.Cast<DataColumn>().Select((col, c) => Cut(col.ColumnName, w[c])).ToArray() });
                foreach (DataRow row in table.Rows)
                {
                    if (row.RowState == DataRowState.Deleted) continue;
                    layout.Lines.Add(new ReportLine { Kind = LineKind.Row, X = x, Values = row.ItemArray, Cells = row.ItemArray.Select((v, c) => Cut(Format(v), w[c])).ToArray() });
                }
                if (table.Rows.Count == 0) layout.Add(LineKind.Text, "(no records)");
            }
            return layout;
        }

        static void AddSections(ReportDocument report, string prefix, List<Tuple<string, DataTable>> sections)
        {
            foreach (var t in report.Database.Tables.All.Where(t => t.Data != null))
                sections.Add(Tuple.Create(prefix + (string.IsNullOrEmpty(t.Name) ? "Data" : t.Name), t.Data));
            foreach (var sub in report.Subreports.All)
                AddSections(sub, (prefix ?? "") + sub.Title + ": ", sections);
        }

        void Add(LineKind kind, string text) => Lines.Add(new ReportLine { Kind = kind, Cells = new[] { text }, X = new[] { 0.0 } });

        static int[] ColumnWidths(DataTable table)
        {
            return table.Columns.Cast<DataColumn>().Select(col =>
                Math.Min(MaxColumnChars, Math.Max(col.ColumnName.Length,
                    table.Rows.Cast<DataRow>().Where(r => r.RowState != DataRowState.Deleted).Select(r => Format(r[col]).Length).DefaultIfEmpty(0).Max()))).ToArray();
        }

        static string Cut(string text, int width) => text.Length <= width ? text : text.Substring(0, Math.Max(0, width - 1)) + "~";

        internal static string Format(object value)
        {
            if (value == null || value is DBNull) return "";
            if (value is byte[]) return "(image)";
            if (value is DateTime d) return d.TimeOfDay == TimeSpan.Zero ? d.ToString("dd/MM/yyyy") : d.ToString("dd/MM/yyyy HH:mm:ss");
            return Convert.ToString(value, CultureInfo.CurrentCulture).Replace("\r", " ").Replace("\n", " ");
        }

        /// <summary>Draws one page with GDI+, in points (the caller scales the Graphics).</summary>
        internal void DrawPage(Graphics g, int page, int highlight)
        {
            g.FillRectangle(Brushes.White, 0, 0, (float)PageWidth, (float)PageHeight);
            using (var regular = new Font(FontFamily.GenericSansSerif, (float)FontSize, FontStyle.Regular, GraphicsUnit.Pixel))
            using (var bold = new Font(FontFamily.GenericSansSerif, (float)FontSize, FontStyle.Bold, GraphicsUnit.Pixel))
            {
                double y = Margin;
                int index = page * LinesPerPage;
                foreach (var line in Page(page))
                {
                    if (index++ == highlight)
                        g.FillRectangle(Brushes.Yellow, (float)Margin, (float)y, (float)(PageWidth - 2 * Margin), (float)LineHeight);
                    for (int c = 0; c < line.Cells.Length; c++)
                        g.DrawString(line.Cells[c], line.Bold ? bold : regular, Brushes.Black, (float)(Margin + line.X[c]), (float)y);
                    y += LineHeight;
                }
                g.DrawString(Footer(page), regular, Brushes.Black, (float)Margin, (float)(PageHeight - Margin));
            }
        }

        internal static void Export(ReportDocument report, ExportFormatType format, string fileName)
        {
            var layout = Build(report);
            switch (format)
            {
                case ExportFormatType.PortableDocFormat: layout.WritePdf(fileName); break;
                case ExportFormatType.Excel: layout.WriteExcel(fileName); break;
                case ExportFormatType.WordForWindows: layout.WriteRtf(fileName); break;
                case ExportFormatType.HTML40: layout.WriteHtml(fileName); break;
                case ExportFormatType.CharacterSeparatedValues: layout.WriteCsv(fileName); break;
                case ExportFormatType.Text: File.WriteAllLines(fileName, layout.Lines.Select(l => string.Join("  ", l.Cells)), Encoding.UTF8); break;
                default: throw new InvalidOperationException("Invalid export options: no export format is set.");
            }
        }

        void WritePdf(string fileName)
        {
            PdfFonts.Register();
            var doc = new PdfDocument();
            var regular = new XFont(PdfFonts.Family, FontSize, XFontStyleEx.Regular);
            var bold = new XFont(PdfFonts.Family, FontSize, XFontStyleEx.Bold);
            for (int p = 0; p < PageCount; p++)
            {
                var page = doc.AddPage();
                page.Width = XUnit.FromPoint(PageWidth);
                page.Height = XUnit.FromPoint(PageHeight);
                using (var g = XGraphics.FromPdfPage(page))
                {
                    double y = Margin;
                    foreach (var line in Page(p))
                    {
                        for (int c = 0; c < line.Cells.Length; c++)
                            g.DrawString(line.Cells[c], line.Bold ? bold : regular, XBrushes.Black, new XRect(Margin + line.X[c], y, PageWidth, LineHeight), XStringFormats.TopLeft);
                        y += LineHeight;
                    }
                    g.DrawString(Footer(p), regular, XBrushes.Black, new XRect(Margin, PageHeight - Margin, PageWidth, LineHeight), XStringFormats.TopLeft);
                }
            }
            doc.Save(fileName);
        }

        void WriteExcel(string fileName)
        {
            using (var book = new XLWorkbook())
            {
                var sheet = book.AddWorksheet("Report");
                int r = 0;
                foreach (var line in Lines)
                {
                    r++;
                    for (int c = 0; c < line.Cells.Length; c++)
                    {
                        var cell = sheet.Cell(r, c + 1);
                        object value = line.Values != null ? line.Values[c] : line.Cells[c];
                        cell.Value = value is DBNull || value is byte[] ? Blank.Value : XLCellValue.FromObject(value, CultureInfo.CurrentCulture);
                        if (value is DateTime d) cell.Style.DateFormat.Format = d.TimeOfDay == TimeSpan.Zero ? "dd/mm/yyyy" : "dd/mm/yyyy hh:mm:ss";
                        if (line.Bold) cell.Style.Font.Bold = true;
                    }
                }
                sheet.Columns().AdjustToContents();
                using (var stream = File.Create(fileName)) book.SaveAs(stream);
            }
        }

        void WriteRtf(string fileName)
        {
            var rtf = new StringBuilder(@"{\rtf1\ansi\deff0{\fonttbl{\f0\fswiss Arial;}}\f0\fs" + (int)(FontSize * 2) + "\n");
            foreach (var line in Lines)
            {
                if (line.Kind == LineKind.Header || line.Kind == LineKind.Row)
                {
                    rtf.Append(@"\trowd\trgaph60");
                    for (int c = 0; c < line.Cells.Length; c++)
                        rtf.Append(@"\cellx").Append((int)((c + 1 < line.X.Length ? line.X[c + 1] : line.X[c] + 60 * FontSize * CharWidth) * 20));
                    foreach (var cell in line.Cells)
                        rtf.Append(@"\pard\intbl").Append(line.Bold ? @"\b " : " ").Append(RtfText(cell)).Append(line.Bold ? @"\b0" : "").Append(@"\cell");
                    rtf.Append("\\row\n");
                }
                else
                {
                    rtf.Append(@"\pard").Append(line.Kind == LineKind.Title ? @"\fs" + (int)(FontSize * 3) + @"\b " : line.Bold ? @"\b " : " ")
                       .Append(RtfText(line.Text)).Append(line.Bold ? @"\b0" : "").Append(line.Kind == LineKind.Title ? @"\fs" + (int)(FontSize * 2) : "").Append("\\par\n");
                }
            }
            rtf.Append("}");
            File.WriteAllText(fileName, rtf.ToString(), Encoding.ASCII);
        }

        static string RtfText(string text)
        {
            var sb = new StringBuilder();
            foreach (char ch in text)
            {
                if (ch == '\\' || ch == '{' || ch == '}') sb.Append('\\').Append(ch);
                else if (ch > 127) sb.Append(@"\u").Append((int)(short)ch).Append('?');
                else sb.Append(ch);
            }
            return sb.ToString();
        }

        void WriteHtml(string fileName)
        {
            var html = new StringBuilder("<html><head><meta charset=\"utf-8\"></head><body>\n");
            bool inTable = false;
            foreach (var line in Lines)
            {
                bool row = line.Kind == LineKind.Header || line.Kind == LineKind.Row;
                if (row && !inTable) html.Append("<table border=\"1\" cellspacing=\"0\">\n");
                if (!row && inTable) html.Append("</table>\n");
                inTable = row;
                if (row)
                {
                    string tag = line.Kind == LineKind.Header ? "th" : "td";
                    html.Append("<tr>").Append(string.Concat(line.Cells.Select(c => "<" + tag + ">" + WebUtility.HtmlEncode(c) + "</" + tag + ">"))).Append("</tr>\n");
                }
                else
                {
                    string tag = line.Kind == LineKind.Title ? "h1" : line.Kind == LineKind.Heading ? "h3" : "p";
                    html.Append("<" + tag + ">").Append(WebUtility.HtmlEncode(line.Text)).Append("</" + tag + ">\n");
                }
            }
            if (inTable) html.Append("</table>\n");
            File.WriteAllText(fileName, html.Append("</body></html>\n").ToString(), Encoding.UTF8);
        }

        void WriteCsv(string fileName)
        {
            var rows = Lines.Where(l => l.Kind == LineKind.Header || l.Kind == LineKind.Row)
                .Select(l => string.Join(",", (l.Values ?? l.Cells).Select(v => CsvText(Convert.ToString(v, CultureInfo.CurrentCulture)))));
            File.WriteAllLines(fileName, rows, Encoding.UTF8);
        }

        static string CsvText(string text) => text.IndexOfAny(new[] { ',', '"', '\r', '\n' }) < 0 ? text : "\"" + text.Replace("\"", "\"\"") + "\"";
    }

    /// <summary>PDFsharp takes its fonts from a resolver: this one hands it a sans-serif TrueType
    /// file of the machine (the Windows fonts folder, or the fonts under /usr/share/fonts).</summary>
    internal sealed class PdfFonts : IFontResolver
    {
        public const string Family = "Report Sans";
        static readonly string[] Regular = { "arial.ttf", "DejaVuSans.ttf", "LiberationSans-Regular.ttf", "FreeSans.ttf" };
        static readonly string[] Bold = { "arialbd.ttf", "DejaVuSans-Bold.ttf", "LiberationSans-Bold.ttf", "FreeSansBold.ttf" };
        static readonly object Gate = new object();
        static bool registered;

        public static void Register()
        {
            lock (Gate)
            {
                if (registered) return;
                if (GlobalFontSettings.FontResolver == null) GlobalFontSettings.FontResolver = new PdfFonts();
                registered = true;
            }
        }

        public FontResolverInfo ResolveTypeface(string familyName, bool bold, bool italic)
        {
            return new FontResolverInfo(bold ? "bold" : "regular");
        }

        public byte[] GetFont(string faceName)
        {
            var names = faceName == "bold" ? Bold.Concat(Regular) : Regular;
            var folders = new[] { Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "/usr/share/fonts", "/usr/local/share/fonts" }
                .Where(f => !string.IsNullOrEmpty(f) && Directory.Exists(f)).ToList();
            foreach (var name in names)
                foreach (var folder in folders)
                {
                    var file = Directory.EnumerateFiles(folder, name, SearchOption.AllDirectories).FirstOrDefault();
                    if (file != null) return File.ReadAllBytes(file);
                }
            var any = folders.SelectMany(f => Directory.EnumerateFiles(f, "*.ttf", SearchOption.AllDirectories)).FirstOrDefault();
            if (any == null) throw new FileNotFoundException("No TrueType font found for the PDF export.");
            return File.ReadAllBytes(any);
        }
    }
}
