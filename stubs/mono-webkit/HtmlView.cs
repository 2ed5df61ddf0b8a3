// Part of the stand-in browser engine: draws the page plainly, in document order: text wrapped to
// the width (bold, italic, headings, links underlined), line breaks for blocks and table rows,
// table cells side by side, images at their given or own size, centred where align="center" or
// <center> asks, on the body's bgcolor. A mouse button released over the page is reported to the
// element under it and its ancestors.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net;
using System.Windows.Forms;

namespace Mono.WebKit
{
    internal static class ImageCache
    {
        internal static Image FromBytes(byte[] data)
        {
            try { return Image.FromStream(new MemoryStream(data)); }
            catch (ArgumentException) { return null; }
        }

        /// <summary>The image at an address (absolute, or relative to the page's).</summary>
        internal static Image Load(string src, string pageUrl)
        {
            try
            {
                Uri uri;
                if (!Uri.TryCreate(src, UriKind.Absolute, out uri))
                    uri = File.Exists(src) ? new Uri(Path.GetFullPath(src)) : new Uri(new Uri(pageUrl), src);
                if (uri.IsFile) return FromBytes(File.ReadAllBytes(Uri.UnescapeDataString(uri.LocalPath)));
                using (var client = new WebClient()) return FromBytes(client.DownloadData(uri));
            }
            catch (Exception ex) when (ex is IOException || ex is WebException || ex is UriFormatException || ex is UnauthorizedAccessException || ex is NotSupportedException)
            {
                return null;
            }
        }
    }

    internal sealed class HtmlView : ScrollableControl
    {
        private sealed class Box
        {
            public RectangleF Bounds;
            public string Text;
            public Font Font;
            public Brush Brush;
            public Image Image;
            public Element Element;
        }

        private readonly WebBrowser _engine;
        private readonly List<Box> _boxes = new List<Box>();
        private readonly Dictionary<string, Image> _images = new Dictionary<string, Image>();
        private Color _back = Color.White;

        // Layout state while the page is laid out.
        private List<Box> _line = new List<Box>();
        private float _x, _y, _lineHeight, _left, _width;
        private readonly Stack<string> _align = new Stack<string>();

        internal HtmlView(WebBrowser engine)
        {
            _engine = engine;
            BackColor = Color.White;
        }

        internal void PageChanged()
        {
            _images.Clear();
            LayOut();
            Invalidate();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            LayOut();
            Invalidate();
        }

        private void LayOut()
        {
            _boxes.Clear();
            var page = _engine.Page.Root;
            if (page == null) return;
            var body = _engine.Page.BodyElement;
            _back = ColorOf(body == null ? null : body.Attribute("bgcolor"), Color.White);
            string style = body == null ? null : body.Attribute("style");
            float margin = style != null && style.Replace(" ", "").Contains("margin:0") ? 0 : 8;
            var host = Parent as System.Windows.Forms.WebBrowser;
            AutoScroll = host == null || host.ScrollBarsEnabled;
            _x = _left = margin;
            _y = margin;
            _lineHeight = 0;
            _width = Math.Max(40, ClientSize.Width - 2 * margin);
            _align.Clear();
            _align.Push("left");
            using (var g = CreateGraphics())
                Walk(g, page, Font, Brushes.Black);
            EndLine();
            AutoScrollMinSize = new Size(0, (int)(_y + margin));
        }

        private void Walk(Graphics g, Element e, Font font, Brush brush)
        {
            switch (e.Tag)
            {
                case "head": case "script": case "style": case "title": return;
                case "br": EndLine(); return;
                case "img": PlaceImage(e); return;
            }
            bool block = new[] { "p", "div", "table", "tr", "ul", "ol", "li", "h1", "h2", "h3", "h4", "h5", "h6", "center", "hr", "form", "blockquote", "pre" }.Contains(e.Tag);
            if (block) EndLine();
            if (e.Tag.Length == 2 && e.Tag[0] == 'h' && char.IsDigit(e.Tag[1]))
                font = new Font(font.FontFamily, Font.Size * (1.9f - 0.15f * (e.Tag[1] - '0')), FontStyle.Bold);
            else if (e.Tag == "b" || e.Tag == "strong" || e.Tag == "th") font = new Font(font, font.Style | FontStyle.Bold);
            else if (e.Tag == "i" || e.Tag == "em") font = new Font(font, font.Style | FontStyle.Italic);
            else if (e.Tag == "a") { font = new Font(font, font.Style | FontStyle.Underline); brush = Brushes.Blue; }
            var color = e.Attribute("color");
            if (color != null) brush = new SolidBrush(ColorOf(color, Color.Black));
            string align = e.Tag == "center" ? "center" : e.Attribute("align");
            if (align != null) _align.Push(align.ToLowerInvariant());
            if (e.Tag == "td" || e.Tag == "th") _x += 6;
            foreach (var child in e.Children)
            {
                var text = child as string;
                if (text != null) PlaceText(g, text, font, brush, e);
                else Walk(g, (Element)child, font, brush);
            }
            if (e.Tag == "td" || e.Tag == "th") _x += 12;
            if (block || align != null) EndLine();
            if (align != null) _align.Pop();
        }

        private void PlaceText(Graphics g, string text, Font font, Brush brush, Element owner)
        {
            // GDI+ leaves out a trailing space when it measures, so the space is measured between two letters.
            float space = g.MeasureString("x x", font).Width - g.MeasureString("xx", font).Width;
            foreach (var word in text.Split(new[] { ' ', '\t', '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries))
            {
                var size = g.MeasureString(word, font);
                size.Width += space;
                if (_x + size.Width > _left + _width && _line.Count > 0) EndLine();
                _line.Add(new Box { Bounds = new RectangleF(_x, _y, size.Width, size.Height), Text = word, Font = font, Brush = brush, Element = owner });
                _x += size.Width;
                _lineHeight = Math.Max(_lineHeight, size.Height);
            }
        }

        private void PlaceImage(Element e)
        {
            string src = e.Attribute("src") ?? "";
            Image img;
            if (!_images.TryGetValue(src, out img)) _images[src] = img = ImageCache.Load(src, _engine.Page.Url);
            int w, h;
            if (!int.TryParse(e.Attribute("width"), out w)) w = img == null ? 24 : img.Width;
            if (!int.TryParse(e.Attribute("height"), out h)) h = img == null ? 24 : img.Height;
            if (_x + w > _left + _width && _line.Count > 0) EndLine();
            _line.Add(new Box { Bounds = new RectangleF(_x, _y, w, h), Image = img, Element = e });
            _x += w + 4;
            _lineHeight = Math.Max(_lineHeight, h);
        }

        /// <summary>Closes the line: aligns it and moves down by its height.</summary>
        private void EndLine()
        {
            if (_line.Count > 0)
            {
                float used = _line.Max(b => b.Bounds.Right) - _left;
                float shift = _align.Peek() == "center" ? (_width - used) / 2 : _align.Peek() == "right" ? _width - used : 0;
                foreach (var b in _line)
                {
                    b.Bounds.Offset(Math.Max(0, shift), 0);
                    _boxes.Add(b);
                }
                _y += _lineHeight + 2;
            }
            _line = new List<Box>();
            _x = _left;
            _lineHeight = 0;
        }

        private static Color ColorOf(string text, Color fallback)
        {
            if (string.IsNullOrEmpty(text)) return fallback;
            try { return ColorTranslator.FromHtml(text); }
            catch (Exception ex) when (ex is ArgumentException || ex is FormatException) { return fallback; }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            e.Graphics.Clear(_back);
            e.Graphics.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y);
            foreach (var b in _boxes)
            {
                if (b.Text != null) e.Graphics.DrawString(b.Text, b.Font, b.Brush, b.Bounds.Location);
                else if (b.Image != null) e.Graphics.DrawImage(b.Image, b.Bounds);
                else e.Graphics.DrawRectangle(Pens.Gray, b.Bounds.X, b.Bounds.Y, b.Bounds.Width - 1, b.Bounds.Height - 1);
            }
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            var at = new PointF(e.X - AutoScrollPosition.X, e.Y - AutoScrollPosition.Y);
            var hit = _boxes.LastOrDefault(b => b.Bounds.Contains(at));
            var target = hit != null ? hit.Element : _engine.Page.BodyElement;
            if (target != null) target.RaiseMouseUp(e.Button);
        }
    }
}
