// Part of the stand-in browser engine: a small DOM (document, elements, text, element lists)
// parsed from HTML by a tolerant tag reader, and written back as HTML.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text;
using System.Text.RegularExpressions;
using Mono.WebBrowser.DOM;

namespace Mono.WebKit
{
    partial class Document
    {
        private readonly WebBrowser _engine;

        internal Document(WebBrowser engine) { _engine = engine; }

        internal Element Root { get; private set; }
        internal string Url { get; private set; }

        internal Element BodyElement
        {
            get { return Root.Descendants().FirstOrDefault(e => e.Tag == "body"); }
        }

        /// <summary>Replaces the whole page and draws it again.</summary>
        internal void Load(string html, string url)
        {
            Url = url;
            Root = HtmlParser.Parse(this, html ?? "");
            if (_engine.View != null) _engine.View.PageChanged();
        }

        IElement IDocument.Body { get { return BodyElement; } }
        IElement IDocument.DocumentElement { get { return Root; } }
        IElementCollection IDocument.Images { get { return new Elements(Root.Descendants().Where(e => e.Tag == "img")); } }
        IElementCollection IDocument.Links { get { return new Elements(Root.Descendants().Where(e => e.Tag == "a" && e.Attribute("href") != null)); } }

        IElementCollection IDocument.GetElementsByTagName(string name)
        {
            return new Elements(Root.Descendants().Where(e => string.Equals(e.Tag, name, StringComparison.OrdinalIgnoreCase)));
        }

        IElement IDocument.GetElementById(string id)
        {
            return Root.Descendants().FirstOrDefault(e => e.Attribute("id") == id);
        }

        string IDocument.Title
        {
            get
            {
                var t = Root.Descendants().FirstOrDefault(e => e.Tag == "title");
                return t == null ? "" : t.Text;
            }
            set { }
        }

        string IDocument.Url { get { return Url; } }

        /// <summary>Writing into a loaded page opens a new one, as document.write does.</summary>
        void IDocument.Write(string text)
        {
            Load(text, Url);
        }
    }

    partial class Element
    {
        private readonly Document _owner;
        internal readonly List<KeyValuePair<string, string>> Attributes = new List<KeyValuePair<string, string>>();
        internal readonly List<object> Children = new List<object>();
        internal Element ParentElement;
        private NodeEventHandler _mouseUp, _click;

        internal Element(Document owner, string tag)
        {
            _owner = owner;
            Tag = tag.ToLowerInvariant();
        }

        internal string Tag { get; private set; }

        internal string Attribute(string name)
        {
            var a = Attributes.FirstOrDefault(x => string.Equals(x.Key, name, StringComparison.OrdinalIgnoreCase));
            return a.Key == null ? null : a.Value;
        }

        internal IEnumerable<Element> Descendants()
        {
            foreach (var e in Children.OfType<Element>())
            {
                yield return e;
                foreach (var d in e.Descendants()) yield return d;
            }
        }

        internal string Text
        {
            get
            {
                var sb = new StringBuilder();
                foreach (var c in Children)
                    sb.Append(c is string ? (string)c : ((Element)c).Text);
                return sb.ToString();
            }
        }

        internal void RaiseMouseUp(System.Windows.Forms.MouseButtons button)
        {
            for (var e = this; e != null; e = e.ParentElement)
            {
                if (e._mouseUp != null)
                    foreach (NodeEventHandler h in e._mouseUp.GetInvocationList())
                        if (!RaiseWithButton(h.Target as System.Windows.Forms.HtmlElement, button)) h(e, new NodeEventArgs(e));
                if (e._click != null) e._click(e, new NodeEventArgs(e));
            }
        }

        private const BindingFlags Hidden = BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.Static;

        /// <summary>
        /// Mono's HtmlElement turns the engine's mouse-up into an HtmlElementEventArgs that carries no
        /// button (nothing tells it one): the engine raises the element's MouseUp itself, with the
        /// button it was released with. False when Mono's HtmlElement is not built as expected.
        /// </summary>
        private static bool RaiseWithButton(System.Windows.Forms.HtmlElement element, System.Windows.Forms.MouseButtons button)
        {
            var events = element == null ? null : typeof(System.Windows.Forms.HtmlElement).GetProperty("Events", Hidden);
            var key = typeof(System.Windows.Forms.HtmlElement).GetField("MouseUpEvent", Hidden);
            var pressed = typeof(System.Windows.Forms.HtmlElementEventArgs).GetField("mouse_buttons_pressed", Hidden);
            var ctor = typeof(System.Windows.Forms.HtmlElementEventArgs).GetConstructor(Hidden, null, Type.EmptyTypes, null);
            if (events == null || key == null || pressed == null || ctor == null) return false;
            var handler = ((System.ComponentModel.EventHandlerList)events.GetValue(element, null))[key.GetValue(null)] as System.Windows.Forms.HtmlElementEventHandler;
            var args = (System.Windows.Forms.HtmlElementEventArgs)ctor.Invoke(null);
            pressed.SetValue(args, button);
            if (handler != null) handler(element, args);
            return true;
        }

        private static readonly HashSet<string> Void = new HashSet<string> { "br", "img", "hr", "meta", "link", "input", "col", "area", "base" };

        internal static bool IsVoid(string tag) { return Void.Contains(tag); }

        private string Inner()
        {
            var sb = new StringBuilder();
            foreach (var c in Children)
                sb.Append(c is string ? WebUtility.HtmlEncode((string)c) : ((Element)c).Outer());
            return sb.ToString();
        }

        private string Outer()
        {
            var sb = new StringBuilder("<" + Tag);
            foreach (var a in Attributes)
                sb.Append(" " + a.Key + "=\"" + WebUtility.HtmlEncode(a.Value) + "\"");
            sb.Append(">");
            if (IsVoid(Tag)) return sb.ToString();
            return sb.Append(Inner()).Append("</" + Tag + ">").ToString();
        }

        private void Changed()
        {
            if (_owner != null) _owner.Load(_owner.Root.Outer(), _owner.Url);
        }

        string IElement.TagName { get { return Tag.ToUpperInvariant(); } }
        string INode.LocalName { get { return Tag; } }
        NodeType INode.Type { get { return NodeType.Element; } }
        INode INode.Parent { get { return ParentElement; } }
        IDocument INode.Owner { get { return _owner; } }

        string IElement.GetAttribute(string name) { return Attribute(name); }

        bool IElement.HasAttribute(string name) { return Attribute(name) != null; }

        void IElement.SetAttribute(string name, string value)
        {
            Attributes.RemoveAll(x => string.Equals(x.Key, name, StringComparison.OrdinalIgnoreCase));
            Attributes.Add(new KeyValuePair<string, string>(name, value));
            Changed();
        }

        /// <summary>Null for an element with no content, as the browser gives it.</summary>
        string IElement.InnerHTML
        {
            get { return Children.Count == 0 ? null : Inner(); }
            set
            {
                Children.Clear();
                var parsed = HtmlParser.Parse(_owner, value ?? "", false);
                foreach (var c in parsed.Children) Adopt(c);
                Changed();
            }
        }

        /// <summary>Setting the root's outer HTML (DocumentText) loads a new page.</summary>
        string IElement.OuterHTML
        {
            get { return Outer(); }
            set
            {
                if (ParentElement == null) _owner.Reload(value);
                else
                {
                    var siblings = ParentElement.Children;
                    int at = siblings.IndexOf(this);
                    siblings.RemoveAt(at);
                    foreach (var c in HtmlParser.Parse(_owner, value ?? "", false).Children.AsEnumerable().Reverse())
                    {
                        siblings.Insert(at, c);
                        if (c is Element) ((Element)c).ParentElement = ParentElement;
                    }
                    Changed();
                }
            }
        }

        string IElement.InnerText
        {
            get { return Text; }
            set
            {
                Children.Clear();
                Children.Add(value ?? "");
                Changed();
            }
        }

        string IElement.OuterText { get { return Text; } set { ((IElement)this).InnerText = value; } }

        IElementCollection IElement.Children { get { return new Elements(Children.OfType<Element>()); } }
        IElementCollection IElement.All { get { return new Elements(Descendants()); } }

        IElementCollection IElement.GetElementsByTagName(string name)
        {
            return new Elements(Descendants().Where(e => string.Equals(e.Tag, name, StringComparison.OrdinalIgnoreCase)));
        }

        event NodeEventHandler INode.MouseUp { add { _mouseUp += value; } remove { _mouseUp -= value; } }
        event NodeEventHandler INode.Click { add { _click += value; } remove { _click -= value; } }

        internal void Adopt(object child)
        {
            Children.Add(child);
            var e = child as Element;
            if (e != null) e.ParentElement = this;
        }
    }

    partial class Document
    {
        /// <summary>DocumentText: the new page, then the load-finished report.</summary>
        internal void Reload(string html)
        {
            _engine.Show(html, Url);
        }
    }

    partial class Elements
    {
        private readonly List<Element> _items;

        internal Elements(IEnumerable<Element> items) { _items = items.ToList(); }

        IElement IElementCollection.this[int index] { get { return _items[index]; } set { } }
        INode INodeList.this[int index] { get { return _items[index]; } set { } }
        object IList.this[int index] { get { return _items[index]; } set { } }
        int ICollection.Count { get { return _items.Count; } }
        IEnumerator IEnumerable.GetEnumerator() { return _items.GetEnumerator(); }
    }

    /// <summary>Reads HTML as it comes: tags, attributes, text and comments; a closing tag closes
    /// the elements opened after its own; the page gets an html and a body element if it lacks them.</summary>
    internal static class HtmlParser
    {
        private static readonly Regex Token = new Regex(@"<!--.*?-->|<!\w[^>]*>|<(/?)([a-zA-Z][\w:-]*)((?:[^>""']|""[^""]*""|'[^']*')*)>|[^<]+|<", RegexOptions.Singleline);
        private static readonly Regex Attr = new Regex(@"([^\s=/""']+)(?:\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s>]+)))?");

        internal static Element Parse(Document owner, string html, bool page = true)
        {
            var root = new Element(owner, "#root");
            var open = new Stack<Element>();
            open.Push(root);
            foreach (Match m in Token.Matches(html))
            {
                if (m.Value.StartsWith("<!")) continue;
                if (!m.Groups[2].Success)
                {
                    if (open.Peek().Tag == "script" || open.Peek().Tag == "style") continue;
                    open.Peek().Adopt(WebUtility.HtmlDecode(m.Value));
                    continue;
                }
                string tag = m.Groups[2].Value.ToLowerInvariant();
                if (m.Groups[1].Value == "/")
                {
                    if (open.Any(e => e.Tag == tag))
                        while (open.Pop().Tag != tag) { }
                    continue;
                }
                var el = new Element(owner, tag);
                foreach (Match a in Attr.Matches(m.Groups[3].Value))
                {
                    string value = a.Groups[2].Success ? a.Groups[2].Value : a.Groups[3].Success ? a.Groups[3].Value : a.Groups[4].Success ? a.Groups[4].Value : "";
                    el.Attributes.Add(new KeyValuePair<string, string>(a.Groups[1].Value, WebUtility.HtmlDecode(value)));
                }
                open.Peek().Adopt(el);
                if (!Element.IsVoid(tag) && !m.Groups[3].Value.TrimEnd().EndsWith("/")) open.Push(el);
            }
            if (!page) return root;
            var html_ = root.Children.OfType<Element>().FirstOrDefault(e => e.Tag == "html");
            if (html_ == null)
            {
                html_ = new Element(owner, "html");
                foreach (var c in root.Children) html_.Adopt(c);
            }
            if (!html_.Children.OfType<Element>().Any(e => e.Tag == "body"))
            {
                var body = new Element(owner, "body");
                var rest = html_.Children.Where(c => !(c is Element && ((Element)c).Tag == "head")).ToList();
                html_.Children.RemoveAll(rest.Contains);
                foreach (var c in rest) body.Adopt(c);
                html_.Adopt(body);
            }
            html_.ParentElement = null;
            return html_;
        }
    }
}
