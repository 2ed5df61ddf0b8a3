// Stand-in for Microsoft.Reporting.WinForms.ReportViewer: a control with a toolbar (print, page
// setup, export to PDF) over the report's pages drawn as images (see ReportPages). Printing goes to
// a PrintDocument made from the page settings the program set with SetPageSettings.
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;

namespace Microsoft.Reporting.WinForms
{
    public class ReportViewer : UserControl
    {
        private readonly ToolStrip _toolStrip = new ToolStrip();
        private readonly Panel _pagesPanel = new Panel();
        private readonly Label _message = new Label();
        private ReportPages _pages;
        private PageSettings _pageSettings;

        public ReportViewer()
        {
            LocalReport = new LocalReport();
            LocalReport.Refreshed += (s, e) => RefreshReport();
            ZoomMode = ZoomMode.Percent;
            ZoomPercent = 100;
            ProcessingMode = ProcessingMode.Local;

            _toolStrip.Items.Add(new ToolStripButton("Print", null, (s, e) => PrintReport()) { Name = "print" });
            _toolStrip.Items.Add(new ToolStripButton("Page Setup", null, (s, e) => PageSetup()) { Name = "pageSetup" });
            _toolStrip.Items.Add(new ToolStripButton("Export PDF", null, (s, e) => ExportPdf()) { Name = "export" });
            _pagesPanel.Dock = DockStyle.Fill;
            _pagesPanel.AutoScroll = true;
            _pagesPanel.BackColor = Color.DarkGray;
            _pagesPanel.Resize += (s, e) => { if (ZoomMode != ZoomMode.Percent) ShowPages(); };
            _message.Dock = DockStyle.Top;
            _message.AutoSize = true;
            _message.BackColor = Color.White;
            _message.Visible = false;
            Controls.Add(_pagesPanel);
            Controls.Add(_message);
            Controls.Add(_toolStrip);
        }

        public LocalReport LocalReport { get; private set; }
        public ProcessingMode ProcessingMode { get; set; }
        public ZoomMode ZoomMode { get; set; }
        public int ZoomPercent { get; set; }
        public DisplayMode DisplayMode { get; private set; }
        public int WaitControlDisplayAfter { get; set; }
        public bool ShowBackButton { get; set; }
        public bool ShowContextMenu { get; set; }
        public bool ShowCredentialPrompts { get; set; }
        public bool ShowDocumentMapButton { get; set; }
        public bool ShowFindControls { get; set; }
        public bool ShowPageNavigationControls { get; set; }
        public bool ShowParameterPrompts { get; set; }
        public bool ShowPromptAreaButton { get; set; }
        public bool ShowRefreshButton { get; set; }
        public bool ShowStopButton { get; set; }
        public bool ShowZoomControl { get; set; }

        public bool ShowExportButton
        {
            get { return _toolStrip.Items["export"].Visible; }
            set { _toolStrip.Items["export"].Visible = value; }
        }

        public bool ShowPrintButton
        {
            get { return _toolStrip.Items["print"].Visible; }
            set { _toolStrip.Items["print"].Visible = value; }
        }

        public bool ShowToolBar
        {
            get { return _toolStrip.Visible; }
            set { _toolStrip.Visible = value; }
        }

        public event EventHandler PageSettingsChanged;

        public void SetDisplayMode(DisplayMode mode)
        {
            DisplayMode = mode;
        }

        public void SetPageSettings(PageSettings pageSettings)
        {
            _pageSettings = (PageSettings)pageSettings.Clone();
            LocalReport.PageSettings = _pageSettings;
        }

        public PageSettings GetPageSettings()
        {
            return (PageSettings)(_pageSettings ?? new PageSettings()).Clone();
        }

        /// <summary>Lays the report out again and shows its pages, or the error that stopped it.</summary>
        public void RefreshReport()
        {
            try
            {
                _pages = LocalReport.Compose(new System.Collections.Generic.Dictionary<string, string>());
                _message.Visible = false;
            }
            catch (Exception ex)
            {
                _pages = null;
                _message.Text = ex.Message;
                _message.Visible = true;
            }
            ShowPages();
        }

        private void ShowPages()
        {
            _pagesPanel.SuspendLayout();
            // The old page boxes are disposed with their images: a box only taken out of the panel
            // still had a paint pending (Mono), which drew a disposed image and ended the program.
            var old = new Control[_pagesPanel.Controls.Count];
            _pagesPanel.Controls.CopyTo(old, 0);
            _pagesPanel.Controls.Clear();
            foreach (PictureBox c in old) { Image image = c.Image; c.Dispose(); image.Dispose(); }
            if (_pages != null)
            {
                float zoom = Zoom();
                int y = 8;
                for (int i = 0; i < _pages.Count; i++)
                {
                    var box = new PictureBox { Image = _pages.ToBitmap(i, 96 * zoom, 96 * zoom), SizeMode = PictureBoxSizeMode.AutoSize, Location = new Point(8, y) };
                    _pagesPanel.Controls.Add(box);
                    y += box.Height + 8;
                }
            }
            _pagesPanel.ResumeLayout();
        }

        private float Zoom()
        {
            float pageW = _pages.Page.Width * 0.96f, pageH = _pages.Page.Height * 0.96f;
            float fitW = Math.Max(50, _pagesPanel.ClientSize.Width - 40) / pageW;
            switch (ZoomMode)
            {
                case ZoomMode.PageWidth: return fitW;
                case ZoomMode.FullPage: return Math.Min(fitW, Math.Max(50, _pagesPanel.ClientSize.Height - 16) / pageH);
                default: return Math.Max(10, ZoomPercent) / 100f;
            }
        }

        private void PrintReport()
        {
            if (_pages == null) return;
            using (var doc = new PrintDocument())
            using (var dialog = new PrintDialog { Document = doc, UseEXDialog = true, AllowSomePages = true })
            {
                if (_pageSettings != null)
                {
                    doc.PrinterSettings = _pageSettings.PrinterSettings;
                    doc.DefaultPageSettings = (PageSettings)_pageSettings.Clone();
                }
                doc.PrinterSettings.MinimumPage = 1;
                doc.PrinterSettings.MaximumPage = _pages.Count;
                doc.PrinterSettings.FromPage = 1;
                doc.PrinterSettings.ToPage = _pages.Count;
                if (dialog.ShowDialog(this) != DialogResult.OK) return;
                int page = doc.PrinterSettings.PrintRange == PrintRange.SomePages ? doc.PrinterSettings.FromPage - 1 : 0;
                int last = doc.PrinterSettings.PrintRange == PrintRange.SomePages ? doc.PrinterSettings.ToPage - 1 : _pages.Count - 1;
                doc.PrintPage += (s, e) =>
                {
                    // libgdiplus prints a string at one unit a point, but scales its layout box and
                    // every shape by the page unit (a hundredth of an inch): a string in a cell
                    // beyond the first inches fell outside its own box and was lost. In points,
                    // scaled to hundredths of an inch, both meet.
                    e.Graphics.PageUnit = GraphicsUnit.Point;
                    e.Graphics.ScaleTransform(0.72f, 0.72f);
                    _pages.Paint(e.Graphics, page);
                    page++;
                    e.HasMorePages = page <= Math.Min(last, _pages.Count - 1);
                };
                doc.Print();
            }
        }

        private void PageSetup()
        {
            using (var dialog = new PageSetupDialog { PageSettings = GetPageSettings() })
            {
                if (dialog.ShowDialog(this) != DialogResult.OK) return;
                SetPageSettings(dialog.PageSettings);
                PageSettingsChanged?.Invoke(this, EventArgs.Empty);
                RefreshReport();
            }
        }

        private void ExportPdf()
        {
            using (var dialog = new SaveFileDialog { Filter = "PDF (*.pdf)|*.pdf", DefaultExt = "pdf" })
            {
                if (dialog.ShowDialog(this) != DialogResult.OK) return;
                File.WriteAllBytes(dialog.FileName, LocalReport.Render("PDF"));
            }
        }
    }
}
