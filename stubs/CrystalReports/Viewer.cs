// Stand-in for Crystal Reports for Visual Studio, namespace CrystalDecisions.Windows.Forms: the
// report viewer control. It shows the report's pages as laid out in Layout.cs (report name,
// parameter values, then each table as plain rows), with paging, zoom, search, print and export.
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;

namespace CrystalDecisions.Windows.Forms
{
    public class CrystalReportViewer : UserControl
    {
        private readonly PagePanel pages;
        private readonly Label status;
        private object reportSource;
        private ReportLayout layout;
        private int currentPage;
        private int zoom = 100;
        private int found = -1;

        public CrystalReportViewer()
        {
            pages = new PagePanel(this) { Dock = DockStyle.Fill, AutoScroll = true, BackColor = Color.DarkGray };
            status = new Label { Dock = DockStyle.Bottom, Height = 18, Name = "status" };
            Controls.Add(pages);
            Controls.Add(status);
            ShowStatus();
        }

        public object ReportSource
        {
            get { return reportSource; }
            set
            {
                reportSource = value;
                layout = value is ReportDocument report ? ReportLayout.Build(report) : null;
                currentPage = 0;
                found = -1;
                Redraw();
            }
        }

        public int ActiveViewIndex { get; set; }
        public bool DisplayGroupTree { get; set; }
        public bool DisplayToolbar { get; set; }
        public bool EnableDrillDown { get; set; }
        public string SelectionFormula { get; set; }
        public string ViewTimeSelectionFormula { get; set; }

        public void ShowFirstPage() => ShowPage(0);
        public void ShowNextPage() => ShowPage(currentPage + 1);
        public void ShowPreviousPage() => ShowPage(currentPage - 1);
        public void ShowLastPage() => ShowPage(int.MaxValue);

        /// <summary>1 fits the page width, 2 the whole page; other values are percentages.</summary>
        public void Zoom(int zoomLevel)
        {
            zoom = zoomLevel;
            Redraw();
        }

        /// <summary>Finds the text from the line after the last match on, and shows its page.</summary>
        public bool SearchForText(string text)
        {
            if (layout == null || string.IsNullOrEmpty(text)) return false;
            for (int i = found + 1; i < layout.Lines.Count; i++)
            {
                if (string.Join(" ", layout.Lines[i].Cells).IndexOf(text, StringComparison.CurrentCultureIgnoreCase) < 0) continue;
                found = i;
                currentPage = i / layout.LinesPerPage;
                Redraw();
                double y = (ReportLayout.Margin + (i % layout.LinesPerPage) * layout.LineHeight) * PageScale;
                pages.AutoScrollPosition = new Point(0, (int)Math.Max(0, y - pages.ClientSize.Height / 2));
                return true;
            }
            found = -1;
            Redraw();
            return false;
        }

        public void PrintReport()
        {
            if (layout == null) return;
            using (var document = new PrintDocument { DocumentName = ((ReportDocument)reportSource).Title })
            using (var dialog = new PrintDialog { Document = document, AllowSomePages = true, UseEXDialog = true })
            {
                dialog.PrinterSettings.MinimumPage = 1;
                dialog.PrinterSettings.MaximumPage = layout.PageCount;
                dialog.PrinterSettings.FromPage = 1;
                dialog.PrinterSettings.ToPage = layout.PageCount;
                if (dialog.ShowDialog(this) != DialogResult.OK) return;
                var settings = dialog.PrinterSettings;
                int page = settings.PrintRange == PrintRange.SomePages ? settings.FromPage - 1 : 0;
                int last = settings.PrintRange == PrintRange.SomePages ? Math.Min(settings.ToPage, layout.PageCount) - 1 : layout.PageCount - 1;
                document.DefaultPageSettings.Landscape = layout.PageWidth > layout.PageHeight;
                document.PrintPage += (s, e) =>
                {
                    float scale = (float)Math.Min(e.PageBounds.Width / layout.PageWidth, e.PageBounds.Height / layout.PageHeight);
                    e.Graphics.ScaleTransform(scale, scale);
                    layout.DrawPage(e.Graphics, page, -1);
                    e.HasMorePages = ++page <= last;
                };
                document.Print();
            }
        }

        /// <summary>Asks for a file and a format, as the viewer's export button does, and writes it.</summary>
        public void ExportReport()
        {
            if (!(reportSource is ReportDocument report)) return;
            using (var dialog = new SaveFileDialog
            {
                Title = "Export Report",
                Filter = "Adobe Acrobat (*.pdf)|*.pdf|Microsoft Excel (*.xls)|*.xls|Microsoft Word (*.doc)|*.doc|HTML 4.0 (*.html)|*.html",
                FileName = report.Title,
            })
            {
                if (dialog.ShowDialog(this) != DialogResult.OK) return;
                var formats = new[] { ExportFormatType.PortableDocFormat, ExportFormatType.Excel, ExportFormatType.WordForWindows, ExportFormatType.HTML40 };
                ReportLayout.Export(report, formats[Math.Max(0, dialog.FilterIndex - 1)], dialog.FileName);
            }
        }

        private void ShowPage(int page)
        {
            if (layout == null) return;
            currentPage = Math.Max(0, Math.Min(page, layout.PageCount - 1));
            Redraw();
        }

        private float PageScale
        {
            get
            {
                if (layout == null) return 1;
                float width = Math.Max(100, pages.ClientSize.Width - 20), height = Math.Max(100, pages.ClientSize.Height - 20);
                if (zoom == 1) return width / (float)layout.PageWidth;
                if (zoom == 2) return Math.Min(width / (float)layout.PageWidth, height / (float)layout.PageHeight);
                return zoom / 100f * 96f / 72f;
            }
        }

        private void Redraw()
        {
            if (layout != null)
                pages.AutoScrollMinSize = new Size((int)(layout.PageWidth * PageScale) + 20, (int)(layout.PageHeight * PageScale) + 20);
            else
                pages.AutoScrollMinSize = Size.Empty;
            ShowStatus();
            pages.Invalidate();
        }

        private void ShowStatus()
        {
            status.Text = layout == null ? "No report" : "Current Page No.: " + (currentPage + 1) + "    Total Page No.: " + layout.PageCount + "    Zoom Factor: " + zoom + "%";
        }

        private sealed class PagePanel : Panel
        {
            private readonly CrystalReportViewer viewer;

            public PagePanel(CrystalReportViewer viewer)
            {
                this.viewer = viewer;
                DoubleBuffered = true;
                ResizeRedraw = true;
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                base.OnPaint(e);
                if (viewer.layout == null) return;
                float scale = viewer.PageScale;
                e.Graphics.TranslateTransform(AutoScrollPosition.X + 10, AutoScrollPosition.Y + 10);
                e.Graphics.ScaleTransform(scale, scale);
                viewer.layout.DrawPage(e.Graphics, viewer.currentPage, viewer.found);
            }
        }
    }
}
