// Stand-in browser engine (see the .csproj): the IWebBrowser the WinForms WebBrowser drives, and
// its navigation. Pages are fetched from file: and http: addresses; an image address gives a page
// holding that image, as a browser shows it. Load events are raised after the call that starts the
// load returns, as a browser raises them.
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Windows.Forms;
using Mono.WebBrowser;

namespace Mono.WebKit
{
    public partial class WebBrowser
    {
        private Control _host;
        internal HtmlView View;
        internal readonly Document Page;
        private readonly Navigation _navigation;

        public WebBrowser()
        {
            Page = new Document(this);
            _navigation = new Navigation(this);
        }

        public event LoadStartedEventHandler LoadStarted;
        public event LoadCommitedEventHandler LoadCommited;
        public event LoadFinishedEventHandler LoadFinished;

        bool IWebBrowser.Initialized { get { return _host != null; } }
        Mono.WebBrowser.DOM.IDocument IWebBrowser.Document { get { return Page; } }
        Mono.WebBrowser.DOM.INavigation IWebBrowser.Navigation { get { return _navigation; } }

        bool IWebBrowser.Load(IntPtr handle, int width, int height)
        {
            _host = Control.FromHandle(handle);
            if (_host == null) return false;
            View = new HtmlView(this) { Dock = DockStyle.Fill };
            _host.Controls.Add(View);
            Page.Load("<html><body></body></html>", "about:blank");
            return true;
        }

        void IWebBrowser.Shutdown()
        {
            if (View != null) View.Dispose();
        }

        void IWebBrowser.Render(byte[] data)
        {
            Show(Decode(data, null), "about:blank");
        }

        void IWebBrowser.Render(string html)
        {
            Show(html, "about:blank");
        }

        void IWebBrowser.Render(string html, string uri, string contentType)
        {
            Show(html, uri);
        }

        /// <summary>Shows new content (DocumentText) and then reports the load finished.</summary>
        internal void Show(string html, string url)
        {
            Page.Load(html, url);
            Later(() => { if (LoadFinished != null) LoadFinished(this, new LoadFinishedEventArgs(url)); });
        }

        internal void Go(string url)
        {
            Later(() =>
            {
                if (LoadStarted != null) LoadStarted(this, new LoadStartedEventArgs(url, ""));
                Page.Load(Fetch(url), url);
                if (LoadCommited != null) LoadCommited(this, new LoadCommitedEventArgs(url));
                if (LoadFinished != null) LoadFinished(this, new LoadFinishedEventArgs(url));
            });
        }

        private void Later(Action action)
        {
            if (_host != null && _host.IsHandleCreated) _host.BeginInvoke(action);
            else action();
        }

        /// <summary>The page at the address; an image becomes a page holding it at its own size,
        /// and a failed load a page that says why.</summary>
        private static string Fetch(string url)
        {
            if (string.IsNullOrEmpty(url) || url == "about:blank") return "<html><body></body></html>";
            try
            {
                var uri = new Uri(url);
                byte[] data;
                string contentType = null;
                if (uri.IsFile)
                    data = File.ReadAllBytes(uri.LocalPath);
                else
                    using (var client = new WebClient())
                    {
                        data = client.DownloadData(uri);
                        contentType = client.ResponseHeaders[HttpResponseHeader.ContentType];
                    }
                var image = ImageCache.FromBytes(data);
                if (image != null)
                    return string.Format("<html><body><img src=\"{0}\" width=\"{1}\" height=\"{2}\"></body></html>",
                        WebUtility.HtmlEncode(url), image.Width, image.Height);
                return Decode(data, contentType);
            }
            catch (System.Exception ex) when (ex is IOException || ex is WebException || ex is UriFormatException || ex is UnauthorizedAccessException)
            {
                return "<html><head><title>Cannot open the page</title></head><body><h3>Cannot open the page</h3><p>"
                    + WebUtility.HtmlEncode(url) + "</p><p>" + WebUtility.HtmlEncode(ex.Message) + "</p></body></html>";
            }
        }

        private static string Decode(byte[] data, string contentType)
        {
            Encoding encoding = Encoding.UTF8;
            string charset = contentType == null ? null : System.Text.RegularExpressions.Regex.Match(contentType, @"charset=([\w-]+)").Groups[1].Value;
            if (!string.IsNullOrEmpty(charset))
                try { encoding = Encoding.GetEncoding(charset); } catch (ArgumentException) { }
            using (var reader = new StreamReader(new MemoryStream(data), encoding, true))
                return reader.ReadToEnd();
        }
    }

    partial class Navigation
    {
        private readonly WebBrowser _engine;

        internal Navigation(WebBrowser engine) { _engine = engine; }

        void Mono.WebBrowser.DOM.INavigation.Go(string url) { _engine.Go(url); }

        void Mono.WebBrowser.DOM.INavigation.Go(string url, Mono.WebBrowser.DOM.LoadFlags flags) { _engine.Go(url); }

        void Mono.WebBrowser.DOM.INavigation.Go(int index) { }

        void Mono.WebBrowser.DOM.INavigation.Go(int index, bool relative) { }

        void Mono.WebBrowser.DOM.INavigation.Home() { _engine.Go("about:blank"); }

        void Mono.WebBrowser.DOM.INavigation.Reload() { _engine.Go(_engine.Page.Url); }

        void Mono.WebBrowser.DOM.INavigation.Reload(ReloadOption option) { _engine.Go(_engine.Page.Url); }
    }
}
