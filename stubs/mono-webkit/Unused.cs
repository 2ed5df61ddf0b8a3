// Generated from the Mono.WebBrowser interfaces: the members this plain engine does not use,
// answering with no value (null, 0, false) and doing nothing. See Engine.cs.
namespace Mono.WebKit
{
    partial class WebBrowser : global::Mono.WebBrowser.IWebBrowser
    {
        void global::Mono.WebBrowser.IWebBrowser.FocusIn(global::Mono.WebBrowser.FocusOption p0) { }
        void global::Mono.WebBrowser.IWebBrowser.FocusOut() { }
        void global::Mono.WebBrowser.IWebBrowser.Activate() { }
        void global::Mono.WebBrowser.IWebBrowser.Deactivate() { }
        void global::Mono.WebBrowser.IWebBrowser.Resize(global::System.Int32 p0, global::System.Int32 p1) { }
        void global::Mono.WebBrowser.IWebBrowser.ExecuteScript(global::System.String p0) { }
        global::Mono.WebBrowser.DOM.IWindow global::Mono.WebBrowser.IWebBrowser.Window { get { return default(global::Mono.WebBrowser.DOM.IWindow); } }
        global::System.Boolean global::Mono.WebBrowser.IWebBrowser.Offline { get { return default(global::System.Boolean); } set { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.IWebBrowser.KeyDown { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.IWebBrowser.KeyPress { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.IWebBrowser.KeyUp { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.IWebBrowser.MouseClick { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.IWebBrowser.MouseDoubleClick { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.IWebBrowser.MouseDown { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.IWebBrowser.MouseEnter { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.IWebBrowser.MouseLeave { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.IWebBrowser.MouseMove { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.IWebBrowser.MouseUp { add { } remove { } }
        event global::System.EventHandler global::Mono.WebBrowser.IWebBrowser.Focus { add { } remove { } }
        event global::Mono.WebBrowser.CreateNewWindowEventHandler global::Mono.WebBrowser.IWebBrowser.CreateNewWindow { add { } remove { } }
        event global::Mono.WebBrowser.AlertEventHandler global::Mono.WebBrowser.IWebBrowser.Alert { add { } remove { } }
        event global::Mono.WebBrowser.ProgressChangedEventHandler global::Mono.WebBrowser.IWebBrowser.ProgressChanged { add { } remove { } }
        event global::Mono.WebBrowser.StatusChangedEventHandler global::Mono.WebBrowser.IWebBrowser.StatusChanged { add { } remove { } }
        event global::Mono.WebBrowser.SecurityChangedEventHandler global::Mono.WebBrowser.IWebBrowser.SecurityChanged { add { } remove { } }
        event global::Mono.WebBrowser.ContextMenuEventHandler global::Mono.WebBrowser.IWebBrowser.ContextMenuShown { add { } remove { } }
        event global::Mono.WebBrowser.NavigationRequestedEventHandler global::Mono.WebBrowser.IWebBrowser.NavigationRequested { add { } remove { } }
    }

    partial class Navigation : global::Mono.WebBrowser.DOM.INavigation
    {
        global::System.Boolean global::Mono.WebBrowser.DOM.INavigation.Back() { return default(global::System.Boolean); }
        global::System.Boolean global::Mono.WebBrowser.DOM.INavigation.Forward() { return default(global::System.Boolean); }
        void global::Mono.WebBrowser.DOM.INavigation.Stop() { }
        global::System.Boolean global::Mono.WebBrowser.DOM.INavigation.CanGoBack { get { return default(global::System.Boolean); } }
        global::System.Boolean global::Mono.WebBrowser.DOM.INavigation.CanGoForward { get { return default(global::System.Boolean); } }
        global::System.Int32 global::Mono.WebBrowser.DOM.INavigation.HistoryCount { get { return default(global::System.Int32); } }
    }

    partial class Document : global::Mono.WebBrowser.DOM.IDocument
    {
        global::Mono.WebBrowser.DOM.IAttribute global::Mono.WebBrowser.DOM.IDocument.CreateAttribute(global::System.String p0) { return default(global::Mono.WebBrowser.DOM.IAttribute); }
        global::Mono.WebBrowser.DOM.IElement global::Mono.WebBrowser.DOM.IDocument.CreateElement(global::System.String p0) { return default(global::Mono.WebBrowser.DOM.IElement); }
        global::Mono.WebBrowser.DOM.IElement global::Mono.WebBrowser.DOM.IDocument.GetElement(global::System.Int32 p0, global::System.Int32 p1) { return default(global::Mono.WebBrowser.DOM.IElement); }
        global::System.String global::Mono.WebBrowser.DOM.IDocument.InvokeScript(global::System.String p0) { return default(global::System.String); }
        global::System.Int32 global::Mono.WebBrowser.DOM.IDocument.GetHashCode() { return GetHashCode(); }
        global::Mono.WebBrowser.DOM.IElement global::Mono.WebBrowser.DOM.IDocument.Active { get { return default(global::Mono.WebBrowser.DOM.IElement); } }
        global::System.String global::Mono.WebBrowser.DOM.IDocument.ActiveLinkColor { get { return default(global::System.String); } set { } }
        global::Mono.WebBrowser.DOM.IElementCollection global::Mono.WebBrowser.DOM.IDocument.Anchors { get { return default(global::Mono.WebBrowser.DOM.IElementCollection); } }
        global::Mono.WebBrowser.DOM.IElementCollection global::Mono.WebBrowser.DOM.IDocument.Applets { get { return default(global::Mono.WebBrowser.DOM.IElementCollection); } }
        global::System.String global::Mono.WebBrowser.DOM.IDocument.Background { get { return default(global::System.String); } set { } }
        global::System.String global::Mono.WebBrowser.DOM.IDocument.BackColor { get { return default(global::System.String); } set { } }
        global::System.String global::Mono.WebBrowser.DOM.IDocument.Charset { get { return default(global::System.String); } set { } }
        global::System.String global::Mono.WebBrowser.DOM.IDocument.Cookie { get { return default(global::System.String); } set { } }
        global::Mono.WebBrowser.DOM.IDocumentType global::Mono.WebBrowser.DOM.IDocument.DocType { get { return default(global::Mono.WebBrowser.DOM.IDocumentType); } }
        global::System.String global::Mono.WebBrowser.DOM.IDocument.Domain { get { return default(global::System.String); } }
        global::System.String global::Mono.WebBrowser.DOM.IDocument.ForeColor { get { return default(global::System.String); } set { } }
        global::Mono.WebBrowser.DOM.IElementCollection global::Mono.WebBrowser.DOM.IDocument.Forms { get { return default(global::Mono.WebBrowser.DOM.IElementCollection); } }
        global::Mono.WebBrowser.DOM.IDOMImplementation global::Mono.WebBrowser.DOM.IDocument.Implementation { get { return default(global::Mono.WebBrowser.DOM.IDOMImplementation); } }
        global::System.String global::Mono.WebBrowser.DOM.IDocument.LinkColor { get { return default(global::System.String); } set { } }
        global::Mono.WebBrowser.DOM.IStylesheetList global::Mono.WebBrowser.DOM.IDocument.Stylesheets { get { return default(global::Mono.WebBrowser.DOM.IStylesheetList); } }
        global::System.String global::Mono.WebBrowser.DOM.IDocument.VisitedLinkColor { get { return default(global::System.String); } set { } }
        global::Mono.WebBrowser.DOM.IWindow global::Mono.WebBrowser.DOM.IDocument.Window { get { return default(global::Mono.WebBrowser.DOM.IWindow); } }
        event global::System.EventHandler global::Mono.WebBrowser.DOM.IDocument.LoadStopped { add { } remove { } }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.InsertBefore(global::Mono.WebBrowser.DOM.INode p0, global::Mono.WebBrowser.DOM.INode p1) { return default(global::Mono.WebBrowser.DOM.INode); }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.ReplaceChild(global::Mono.WebBrowser.DOM.INode p0, global::Mono.WebBrowser.DOM.INode p1) { return default(global::Mono.WebBrowser.DOM.INode); }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.RemoveChild(global::Mono.WebBrowser.DOM.INode p0) { return default(global::Mono.WebBrowser.DOM.INode); }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.AppendChild(global::Mono.WebBrowser.DOM.INode p0) { return default(global::Mono.WebBrowser.DOM.INode); }
        void global::Mono.WebBrowser.DOM.INode.FireEvent(global::System.String p0) { }
        global::System.Int32 global::Mono.WebBrowser.DOM.INode.GetHashCode() { return GetHashCode(); }
        global::System.Boolean global::Mono.WebBrowser.DOM.INode.Equals(global::System.Object p0) { return ReferenceEquals(this, p0); }
        void global::Mono.WebBrowser.DOM.INode.AttachEventHandler(global::System.String p0, global::System.EventHandler p1) { }
        void global::Mono.WebBrowser.DOM.INode.DetachEventHandler(global::System.String p0, global::System.EventHandler p1) { }
        void global::Mono.WebBrowser.DOM.INode.AttachEventHandler(global::System.String p0, global::System.Delegate p1) { }
        void global::Mono.WebBrowser.DOM.INode.DetachEventHandler(global::System.String p0, global::System.Delegate p1) { }
        global::Mono.WebBrowser.DOM.IAttributeCollection global::Mono.WebBrowser.DOM.INode.Attributes { get { return default(global::Mono.WebBrowser.DOM.IAttributeCollection); } }
        global::Mono.WebBrowser.DOM.INodeList global::Mono.WebBrowser.DOM.INode.ChildNodes { get { return default(global::Mono.WebBrowser.DOM.INodeList); } }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.FirstChild { get { return default(global::Mono.WebBrowser.DOM.INode); } }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.LastChild { get { return default(global::Mono.WebBrowser.DOM.INode); } }
        global::System.String global::Mono.WebBrowser.DOM.INode.LocalName { get { return default(global::System.String); } }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.Next { get { return default(global::Mono.WebBrowser.DOM.INode); } }
        global::Mono.WebBrowser.DOM.IDocument global::Mono.WebBrowser.DOM.INode.Owner { get { return default(global::Mono.WebBrowser.DOM.IDocument); } }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.Parent { get { return default(global::Mono.WebBrowser.DOM.INode); } }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.Previous { get { return default(global::Mono.WebBrowser.DOM.INode); } }
        global::Mono.WebBrowser.DOM.NodeType global::Mono.WebBrowser.DOM.INode.Type { get { return default(global::Mono.WebBrowser.DOM.NodeType); } }
        global::System.String global::Mono.WebBrowser.DOM.INode.Value { get { return default(global::System.String); } set { } }
        global::System.IntPtr global::Mono.WebBrowser.DOM.INode.AccessibleObject { get { return default(global::System.IntPtr); } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.Click { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.DoubleClick { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.KeyDown { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.KeyPress { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.KeyUp { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.MouseDown { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.MouseEnter { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.MouseLeave { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.MouseMove { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.MouseOver { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.MouseUp { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.OnFocus { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.OnBlur { add { } remove { } }
    }

    partial class Element : global::Mono.WebBrowser.DOM.IElement
    {
        global::Mono.WebBrowser.DOM.IElement global::Mono.WebBrowser.DOM.IElement.AppendChild(global::Mono.WebBrowser.DOM.IElement p0) { return default(global::Mono.WebBrowser.DOM.IElement); }
        void global::Mono.WebBrowser.DOM.IElement.Blur() { }
        void global::Mono.WebBrowser.DOM.IElement.Focus() { }
        global::System.Int32 global::Mono.WebBrowser.DOM.IElement.GetHashCode() { return GetHashCode(); }
        void global::Mono.WebBrowser.DOM.IElement.ScrollIntoView(global::System.Boolean p0) { }
        global::System.Int32 global::Mono.WebBrowser.DOM.IElement.ClientWidth { get { return default(global::System.Int32); } }
        global::System.Int32 global::Mono.WebBrowser.DOM.IElement.ClientHeight { get { return default(global::System.Int32); } }
        global::System.Int32 global::Mono.WebBrowser.DOM.IElement.ScrollHeight { get { return default(global::System.Int32); } }
        global::System.Int32 global::Mono.WebBrowser.DOM.IElement.ScrollWidth { get { return default(global::System.Int32); } }
        global::System.Int32 global::Mono.WebBrowser.DOM.IElement.ScrollLeft { get { return default(global::System.Int32); } set { } }
        global::System.Int32 global::Mono.WebBrowser.DOM.IElement.ScrollTop { get { return default(global::System.Int32); } set { } }
        global::System.Int32 global::Mono.WebBrowser.DOM.IElement.OffsetHeight { get { return default(global::System.Int32); } }
        global::System.Int32 global::Mono.WebBrowser.DOM.IElement.OffsetWidth { get { return default(global::System.Int32); } }
        global::System.Int32 global::Mono.WebBrowser.DOM.IElement.OffsetLeft { get { return default(global::System.Int32); } }
        global::System.Int32 global::Mono.WebBrowser.DOM.IElement.OffsetTop { get { return default(global::System.Int32); } }
        global::Mono.WebBrowser.DOM.IElement global::Mono.WebBrowser.DOM.IElement.OffsetParent { get { return default(global::Mono.WebBrowser.DOM.IElement); } }
        global::System.String global::Mono.WebBrowser.DOM.IElement.Style { get { return default(global::System.String); } set { } }
        global::System.Int32 global::Mono.WebBrowser.DOM.IElement.TabIndex { get { return default(global::System.Int32); } set { } }
        global::System.Boolean global::Mono.WebBrowser.DOM.IElement.Disabled { get { return default(global::System.Boolean); } set { } }
        global::System.IO.Stream global::Mono.WebBrowser.DOM.IElement.ContentStream { get { return default(global::System.IO.Stream); } }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.InsertBefore(global::Mono.WebBrowser.DOM.INode p0, global::Mono.WebBrowser.DOM.INode p1) { return default(global::Mono.WebBrowser.DOM.INode); }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.ReplaceChild(global::Mono.WebBrowser.DOM.INode p0, global::Mono.WebBrowser.DOM.INode p1) { return default(global::Mono.WebBrowser.DOM.INode); }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.RemoveChild(global::Mono.WebBrowser.DOM.INode p0) { return default(global::Mono.WebBrowser.DOM.INode); }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.AppendChild(global::Mono.WebBrowser.DOM.INode p0) { return default(global::Mono.WebBrowser.DOM.INode); }
        void global::Mono.WebBrowser.DOM.INode.FireEvent(global::System.String p0) { }
        global::System.Int32 global::Mono.WebBrowser.DOM.INode.GetHashCode() { return GetHashCode(); }
        global::System.Boolean global::Mono.WebBrowser.DOM.INode.Equals(global::System.Object p0) { return ReferenceEquals(this, p0); }
        void global::Mono.WebBrowser.DOM.INode.AttachEventHandler(global::System.String p0, global::System.EventHandler p1) { }
        void global::Mono.WebBrowser.DOM.INode.DetachEventHandler(global::System.String p0, global::System.EventHandler p1) { }
        void global::Mono.WebBrowser.DOM.INode.AttachEventHandler(global::System.String p0, global::System.Delegate p1) { }
        void global::Mono.WebBrowser.DOM.INode.DetachEventHandler(global::System.String p0, global::System.Delegate p1) { }
        global::Mono.WebBrowser.DOM.IAttributeCollection global::Mono.WebBrowser.DOM.INode.Attributes { get { return default(global::Mono.WebBrowser.DOM.IAttributeCollection); } }
        global::Mono.WebBrowser.DOM.INodeList global::Mono.WebBrowser.DOM.INode.ChildNodes { get { return default(global::Mono.WebBrowser.DOM.INodeList); } }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.FirstChild { get { return default(global::Mono.WebBrowser.DOM.INode); } }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.LastChild { get { return default(global::Mono.WebBrowser.DOM.INode); } }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.Next { get { return default(global::Mono.WebBrowser.DOM.INode); } }
        global::Mono.WebBrowser.DOM.INode global::Mono.WebBrowser.DOM.INode.Previous { get { return default(global::Mono.WebBrowser.DOM.INode); } }
        global::System.String global::Mono.WebBrowser.DOM.INode.Value { get { return default(global::System.String); } set { } }
        global::System.IntPtr global::Mono.WebBrowser.DOM.INode.AccessibleObject { get { return default(global::System.IntPtr); } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.DoubleClick { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.KeyDown { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.KeyPress { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.KeyUp { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.MouseDown { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.MouseEnter { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.MouseLeave { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.MouseMove { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.MouseOver { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.OnFocus { add { } remove { } }
        event global::Mono.WebBrowser.DOM.NodeEventHandler global::Mono.WebBrowser.DOM.INode.OnBlur { add { } remove { } }
    }

    partial class Elements : global::Mono.WebBrowser.DOM.IElementCollection
    {
        global::System.Int32 global::Mono.WebBrowser.DOM.IElementCollection.GetHashCode() { return GetHashCode(); }
        global::System.Int32 global::Mono.WebBrowser.DOM.INodeList.GetHashCode() { return GetHashCode(); }
        global::System.Int32 global::System.Collections.IList.Add(global::System.Object p0) { return default(global::System.Int32); }
        global::System.Boolean global::System.Collections.IList.Contains(global::System.Object p0) { return default(global::System.Boolean); }
        void global::System.Collections.IList.Clear() { }
        global::System.Int32 global::System.Collections.IList.IndexOf(global::System.Object p0) { return default(global::System.Int32); }
        void global::System.Collections.IList.Insert(global::System.Int32 p0, global::System.Object p1) { }
        void global::System.Collections.IList.Remove(global::System.Object p0) { }
        void global::System.Collections.IList.RemoveAt(global::System.Int32 p0) { }
        global::System.Boolean global::System.Collections.IList.IsReadOnly { get { return default(global::System.Boolean); } }
        global::System.Boolean global::System.Collections.IList.IsFixedSize { get { return default(global::System.Boolean); } }
        void global::System.Collections.ICollection.CopyTo(global::System.Array p0, global::System.Int32 p1) { }
        global::System.Object global::System.Collections.ICollection.SyncRoot { get { return default(global::System.Object); } }
        global::System.Boolean global::System.Collections.ICollection.IsSynchronized { get { return default(global::System.Boolean); } }
    }
}
