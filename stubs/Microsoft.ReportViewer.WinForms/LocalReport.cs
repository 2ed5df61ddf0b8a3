// Stand-in for Microsoft.Reporting.WinForms.LocalReport: keeps the report path, data sources and
// parameters the program sets, raises SubreportProcessing for each subreport the .rdlc names, and
// renders the result as pages (see ReportPages): PDF through PDFsharp, or one page as an image.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Xml.Linq;

namespace Microsoft.Reporting.WinForms
{
    public sealed class LocalReport
    {
        private readonly List<ReportParameter> _parameters = new List<ReportParameter>();

        public LocalReport()
        {
            DataSources = new ReportDataSourceCollection();
        }

        public string ReportPath { get; set; }
        public ReportDataSourceCollection DataSources { get; private set; }
        public bool EnableExternalImages { get; set; }

        public event SubreportProcessingEventHandler SubreportProcessing;

        /// <summary>Raised by Refresh, so a viewer showing this report lays it out again.</summary>
        internal event EventHandler Refreshed;

        /// <summary>The page settings of the viewer that shows this report, if any.</summary>
        internal PageSettings PageSettings { get; set; }

        public void SetParameters(ReportParameter parameter)
        {
            SetParameters(new[] { parameter });
        }

        public void SetParameters(IEnumerable<ReportParameter> parameters)
        {
            foreach (var p in parameters)
            {
                _parameters.RemoveAll(x => string.Equals(x.Name, p.Name, StringComparison.OrdinalIgnoreCase));
                _parameters.Add(p);
            }
        }

        public void Refresh()
        {
            Refreshed?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Nothing runs in another application domain here.</summary>
        public void ReleaseSandboxAppDomain() { }

        public byte[] Render(string format)
        {
            return Render(format, null);
        }

        public byte[] Render(string format, string deviceInfo)
        {
            string mimeType, encoding, extension;
            string[] streams;
            Warning[] warnings;
            return Render(format, deviceInfo, out mimeType, out encoding, out extension, out streams, out warnings);
        }

        /// <summary>"PDF" gives every page; "Image" gives one page (StartPage, else the first) in the
        /// deviceInfo's OutputFormat (PNG, JPEG, BMP, GIF or TIFF; EMF is written as PNG).</summary>
        public byte[] Render(string format, string deviceInfo, out string mimeType, out string encoding,
            out string fileNameExtension, out string[] streams, out Warning[] warnings)
        {
            var info = ParseDeviceInfo(deviceInfo);
            var pages = Compose(info);
            encoding = null;
            streams = new string[0];
            warnings = new Warning[0];
            switch ((format ?? "").ToUpperInvariant())
            {
                case "PDF":
                    mimeType = "application/pdf";
                    fileNameExtension = "pdf";
                    return pages.ToPdf();
                case "IMAGE":
                    string output = info.ContainsKey("OUTPUTFORMAT") ? info["OUTPUTFORMAT"].ToUpperInvariant() : "TIFF";
                    ImageFormat imageFormat = ImageFormatOf(output, out mimeType, out fileNameExtension);
                    float dpiX = Number(info, "DPIX", 96), dpiY = Number(info, "DPIY", 96);
                    int page = (int)Number(info, "STARTPAGE", 1);
                    using (var bmp = pages.ToBitmap(Math.Max(0, Math.Min(pages.Count, page) - 1), dpiX, dpiY))
                    using (var ms = new MemoryStream())
                    {
                        bmp.Save(ms, imageFormat);
                        return ms.ToArray();
                    }
                default:
                    throw new NotSupportedException("Rendering format not supported here: " + format);
            }
        }

        /// <summary>"Image": every page in the deviceInfo's OutputFormat, each to a stream of
        /// createStream, as a report is printed page by page.</summary>
        public void Render(string format, string deviceInfo, CreateStreamCallback createStream, out Warning[] warnings)
        {
            if (!string.Equals(format, "Image", StringComparison.OrdinalIgnoreCase))
                throw new NotSupportedException("Rendering format not supported here: " + format);
            var info = ParseDeviceInfo(deviceInfo);
            var pages = Compose(info);
            warnings = new Warning[0];
            string mimeType, extension;
            ImageFormat imageFormat = ImageFormatOf(info.ContainsKey("OUTPUTFORMAT") ? info["OUTPUTFORMAT"].ToUpperInvariant() : "TIFF", out mimeType, out extension);
            for (int i = 0; i < pages.Count; i++)
                using (var bmp = pages.ToBitmap(i, Number(info, "DPIX", 96), Number(info, "DPIY", 96)))
                    bmp.Save(createStream("page" + (i + 1), extension, null, mimeType, true), imageFormat);
        }

        /// <summary>Lays the report out as pages of the given size (hundredths of an inch).</summary>
        internal ReportPages Compose(Dictionary<string, string> deviceInfo)
        {
            XDocument rdl = null;
            if (!string.IsNullOrEmpty(ReportPath))
            {
                if (!File.Exists(ReportPath))
                    throw new FileNotFoundException("The report definition could not be found: " + ReportPath, ReportPath);
                rdl = XDocument.Load(ReportPath);
            }
            var pages = new ReportPages(PageGeometry(rdl, deviceInfo));
            pages.AddTitle(string.IsNullOrEmpty(ReportPath) ? "Report" : Path.GetFileNameWithoutExtension(ReportPath));
            foreach (var p in _parameters)
                pages.AddLine(p.Name + ": " + string.Join(", ", p.Values));
            if (rdl != null)
            {
                foreach (var sub in rdl.Descendants().Where(e => e.Name.LocalName == "Subreport"))
                {
                    var args = new SubreportProcessingEventArgs(Child(sub, "ReportName"), SubreportParameters(sub));
                    SubreportProcessing?.Invoke(this, args);
                    foreach (var ds in args.DataSources)
                        pages.AddTable(args.ReportPath + " / " + ds.Name, ds.Value);
                }
            }
            foreach (var ds in DataSources)
                pages.AddTable(ds.Name, ds.Value);
            return pages;
        }

        private ReportParameterInfoCollection SubreportParameters(XElement subreport)
        {
            var list = new List<ReportParameterInfo>();
            foreach (var p in subreport.Descendants().Where(e => e.Name.LocalName == "Parameter"))
            {
                string name = (string)p.Attribute("Name");
                list.Add(new ReportParameterInfo(name, new List<string> { Evaluate(Child(p, "Value")) }));
            }
            return new ReportParameterInfoCollection(list);
        }

        /// <summary>A subreport parameter's value: a literal, a report parameter, or a field of the
        /// first row of the first data source that has it. Other expressions give their text.</summary>
        private string Evaluate(string expression)
        {
            if (expression == null || !expression.StartsWith("=")) return expression;
            var m = Regex.Match(expression, @"Parameters!(\w+)\.Value");
            if (m.Success)
            {
                var p = _parameters.FirstOrDefault(x => string.Equals(x.Name, m.Groups[1].Value, StringComparison.OrdinalIgnoreCase));
                return p == null || p.Values.Count == 0 ? null : p.Values[0];
            }
            m = Regex.Match(expression, @"Fields!(\w+)\.Value");
            if (m.Success)
            {
                foreach (var ds in DataSources)
                {
                    var table = ReportPages.Tabulate(ds.Value);
                    int col = Array.FindIndex(table.Columns, c => string.Equals(c, m.Groups[1].Value, StringComparison.OrdinalIgnoreCase));
                    if (col >= 0 && table.Rows.Count > 0) return Convert.ToString(table.Rows[0][col], CultureInfo.InvariantCulture);
                }
                return null;
            }
            return expression.Substring(1).Trim().Trim('"');
        }

        private static string Child(XElement e, string localName)
        {
            var c = e.Elements().FirstOrDefault(x => x.Name.LocalName == localName);
            return c == null ? null : c.Value;
        }

        /// <summary>Page size and margins: the deviceInfo's, else the viewer's page settings, else
        /// the .rdlc's Page, else A4 with half-inch margins.</summary>
        private PageGeometry PageGeometry(XDocument rdl, Dictionary<string, string> info)
        {
            var g = new PageGeometry { Width = 827, Height = 1169, Left = 50, Right = 50, Top = 50, Bottom = 50 };
            if (rdl != null)
            {
                var page = rdl.Descendants().FirstOrDefault(e => e.Name.LocalName == "Page") ?? rdl.Root;
                g.Width = Length(Child(page, "PageWidth"), g.Width);
                g.Height = Length(Child(page, "PageHeight"), g.Height);
                g.Left = Length(Child(page, "LeftMargin"), g.Left);
                g.Right = Length(Child(page, "RightMargin"), g.Right);
                g.Top = Length(Child(page, "TopMargin"), g.Top);
                g.Bottom = Length(Child(page, "BottomMargin"), g.Bottom);
            }
            if (PageSettings != null)
            {
                try
                {
                    var paper = PageSettings.PaperSize;
                    bool landscape = PageSettings.Landscape;
                    g.Width = landscape ? paper.Height : paper.Width;
                    g.Height = landscape ? paper.Width : paper.Height;
                    g.Left = PageSettings.Margins.Left;
                    g.Right = PageSettings.Margins.Right;
                    g.Top = PageSettings.Margins.Top;
                    g.Bottom = PageSettings.Margins.Bottom;
                }
                catch (InvalidPrinterException) { }
            }
            g.Width = Length(Get(info, "PAGEWIDTH"), g.Width);
            g.Height = Length(Get(info, "PAGEHEIGHT"), g.Height);
            g.Left = Length(Get(info, "MARGINLEFT"), g.Left);
            g.Right = Length(Get(info, "MARGINRIGHT"), g.Right);
            g.Top = Length(Get(info, "MARGINTOP"), g.Top);
            g.Bottom = Length(Get(info, "MARGINBOTTOM"), g.Bottom);
            return g;
        }

        private static string Get(Dictionary<string, string> d, string key)
        {
            string v;
            return d.TryGetValue(key, out v) ? v : null;
        }

        /// <summary>An RDL length ("2.5in", "21cm", "210mm", "72pt") in hundredths of an inch.</summary>
        private static float Length(string text, float fallback)
        {
            if (string.IsNullOrWhiteSpace(text)) return fallback;
            var m = Regex.Match(text.Trim(), @"^([0-9.]+)\s*(in|cm|mm|pt)?$", RegexOptions.IgnoreCase);
            float v;
            if (!m.Success || !float.TryParse(m.Groups[1].Value, NumberStyles.Float, CultureInfo.InvariantCulture, out v)) return fallback;
            switch (m.Groups[2].Value.ToLowerInvariant())
            {
                case "cm": return v / 2.54f * 100;
                case "mm": return v / 25.4f * 100;
                case "pt": return v / 72f * 100;
                default: return v * 100;
            }
        }

        private static float Number(Dictionary<string, string> d, string key, float fallback)
        {
            float v;
            string s = Get(d, key);
            return s != null && float.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out v) ? v : fallback;
        }

        private static Dictionary<string, string> ParseDeviceInfo(string deviceInfo)
        {
            var d = new Dictionary<string, string>();
            if (string.IsNullOrWhiteSpace(deviceInfo)) return d;
            foreach (var e in XElement.Parse(deviceInfo).Elements())
                d[e.Name.LocalName.ToUpperInvariant()] = e.Value.Trim();
            return d;
        }

        private static ImageFormat ImageFormatOf(string output, out string mimeType, out string extension)
        {
            switch (output)
            {
                case "JPEG": mimeType = "image/jpeg"; extension = "jpg"; return ImageFormat.Jpeg;
                case "BMP": mimeType = "image/bmp"; extension = "bmp"; return ImageFormat.Bmp;
                case "GIF": mimeType = "image/gif"; extension = "gif"; return ImageFormat.Gif;
                case "TIFF": mimeType = "image/tiff"; extension = "tif"; return ImageFormat.Tiff;
                default: mimeType = "image/png"; extension = "png"; return ImageFormat.Png;
            }
        }
    }
}
