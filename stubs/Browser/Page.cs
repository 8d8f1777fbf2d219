// Stand-in for the MSHTML document object of Internet Explorer; not the vendor's code. A small
// tolerant HTML parser builds elements and text; the page is shown as plain text (see
// AxWebBrowser.cs) and every element knows its span of that text. No JavaScript runs.
namespace AxSHDocVw
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Linq;
    using System.Net;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Text;
    using System.Text.RegularExpressions;
    using MSHTML;

    public abstract class PageNode
    {
        internal PageElement Parent;

        // Span of the shown text, set by PageDocument.Render.
        internal int Start;
        internal int End;
    }

    internal sealed class TextNode : PageNode
    {
        internal string Text;

        // Script and style content, kept as written and never shown.
        internal bool Raw;

        // Characters at the front of Text that are not shown (a leading space).
        internal int Skip;
    }

    public class PageElement : PageNode, IHTMLElement
    {
        internal readonly PageDocument Doc;
        internal readonly string Tag;
        internal readonly List<string[]> Attributes = new List<string[]>();
        internal readonly List<PageNode> Children = new List<PageNode>();

        internal PageElement(PageDocument doc, string tag)
        {
            Doc = doc;
            Tag = tag;
        }

        public string id
        {
            get { return Attribute("id") ?? ""; }
        }

        public string tagName
        {
            get { return Tag.ToUpperInvariant(); }
        }

        public string innerText
        {
            get { return Doc.ShownText(Start, End); }
        }

        public string innerHTML
        {
            get
            {
                var sb = new StringBuilder();
                foreach (PageNode child in Children)
                {
                    HtmlParser.Write(child, sb, 0, int.MaxValue);
                }
                return sb.ToString();
            }
            set
            {
                foreach (PageNode child in Children)
                {
                    child.Parent = null;
                }
                Children.Clear();
                Doc.Xml = false;
                HtmlParser.Parse(Doc, this, value ?? "");
                Doc.Render();
            }
        }

        public string outerHTML
        {
            get
            {
                var sb = new StringBuilder();
                HtmlParser.Write(this, sb, 0, int.MaxValue);
                return sb.ToString();
            }
        }

        /// <summary>
        /// The lFlags argument is ignored in this stub, so href and src always come back resolved
        /// against the page URL. In MSHTML, a flag of 2 returns the value exactly as written in the
        /// source.
        /// </summary>
        public object getAttribute(string strAttributeName, int lFlags = 0)
        {
            string value = Attribute(strAttributeName);
            string name = strAttributeName.ToLowerInvariant();
            if (value != null && (name == "href" || name == "src"))
            {
                return Doc.Resolve(value);
            }
            return value;
        }

        public void setAttribute(string strAttributeName, object AttributeValue, int lFlags = 0)
        {
            string value = Convert.ToString(AttributeValue);
            foreach (string[] pair in Attributes)
            {
                if (string.Equals(pair[0], strAttributeName, StringComparison.OrdinalIgnoreCase))
                {
                    pair[1] = value;
                    return;
                }
            }
            Attributes.Add(new[] { strAttributeName.ToLowerInvariant(), value });
        }

        internal string Attribute(string name)
        {
            foreach (string[] pair in Attributes)
            {
                if (string.Equals(pair[0], name, StringComparison.OrdinalIgnoreCase))
                {
                    return pair[1];
                }
            }
            return null;
        }

        internal IEnumerable<PageElement> Descendants()
        {
            foreach (PageElement child in Children.OfType<PageElement>())
            {
                yield return child;
                foreach (PageElement inner in child.Descendants())
                {
                    yield return inner;
                }
            }
        }
    }

    public sealed class PageBody : PageElement, IHTMLBodyElement
    {
        internal PageBody(PageDocument doc) : base(doc, "body")
        {
        }

        /// <summary>Height in pixels of the shown page.</summary>
        public int scrollHeight
        {
            get { return Doc.Owner.PageHeight(); }
        }

        public IHTMLTxtRange createTextRange()
        {
            return new PageRange(Doc, 0, Doc.Shown.Length);
        }
    }

    /// <summary>
    /// A text input (type text or no type). It is shown as a TextBox and raises
    /// HTMLInputTextElementEvents2 to the sinks advised on its connection point.
    /// </summary>
    public sealed class PageInput : PageElement, IHTMLInputElement, IConnectionPointContainer, IConnectionPoint
    {
        private readonly Dictionary<int, HTMLInputTextElementEvents2> sinks = new Dictionary<int, HTMLInputTextElementEvents2>();
        private int lastCookie;
        private string current;

        // The box showing the value, while the page is shown.
        internal System.Windows.Forms.TextBox Box;

        internal PageInput(PageDocument doc) : base(doc, "input")
        {
        }

        public string type
        {
            get { return "text"; }
        }

        public string name
        {
            get { return Attribute("name") ?? ""; }
        }

        public string value
        {
            get { return current ?? Attribute("value") ?? ""; }
            set
            {
                current = value ?? "";
                if (Box != null)
                {
                    Box.Tag = null;
                    Box.Text = current;
                    Box.Tag = this;
                }
            }
        }

        // Called from the TextBox when the user types.
        internal void Typed(string text)
        {
            current = text;
        }

        internal void Raise(Action<HTMLInputTextElementEvents2> call)
        {
            foreach (HTMLInputTextElementEvents2 sink in sinks.Values.ToList())
            {
                call(sink);
            }
        }

        /// <summary>
        /// This stub offers only the HTMLInputTextElementEvents2 connection point and throws for
        /// any other interface id. MSHTML input elements also expose their other event interfaces
        /// through this container.
        /// </summary>
        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (riid != typeof(HTMLInputTextElementEvents2).GUID)
            {
                throw new COMException("No such connection point.", unchecked((int)0x80040200));
            }
            ppCP = this;
        }

        /// <summary>
        /// This stub throws NotImplementedException, so callers cannot enumerate connection points
        /// here. MSHTML returns an enumerator over the element's connection points.
        /// </summary>
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            throw new NotImplementedException();
        }

        public void GetConnectionInterface(out Guid pIID)
        {
            pIID = typeof(HTMLInputTextElementEvents2).GUID;
        }

        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
        {
            ppCPC = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++lastCookie;
            // The sink is cast directly, so a sink that does not implement
            // HTMLInputTextElementEvents2 throws InvalidCastException. A COM connection point
            // would query the sink for the interface and report a failed connection instead.
            sinks[pdwCookie] = (HTMLInputTextElementEvents2)pUnkSink;
        }

        public void Unadvise(int dwCookie)
        {
            sinks.Remove(dwCookie);
        }

        /// <summary>
        /// This stub throws NotImplementedException instead of enumerating the advised sinks, as
        /// MSHTML's connection point does.
        /// </summary>
        public void EnumConnections(out IEnumConnections ppEnum)
        {
            throw new NotImplementedException();
        }
    }

    /// <summary>The event object handed to input sinks.</summary>
    public sealed class PageEvent : IHTMLEventObj
    {
    }

    public sealed class PageElements : IHTMLElementCollection
    {
        private readonly List<PageElement> items;

        internal PageElements(IEnumerable<PageElement> elements)
        {
            items = elements.ToList();
        }

        public int length
        {
            get { return items.Count; }
        }

        /// <summary>
        /// When several elements share the given id or name, this stub returns only the first one.
        /// MSHTML's item returns a collection of all matches in that case.
        /// </summary>
        [IndexerName("item")]
        public IHTMLElement this[object name]
        {
            get
            {
                string key = name as string;
                if (key == null)
                {
                    int index = Convert.ToInt32(name);
                    return index >= 0 && index < items.Count ? items[index] : null;
                }
                return items.FirstOrDefault(e => string.Equals(e.id, key, StringComparison.OrdinalIgnoreCase))
                    ?? items.FirstOrDefault(e => string.Equals(e.Attribute("name"), key, StringComparison.OrdinalIgnoreCase));
            }
        }

        public IEnumerator GetEnumerator()
        {
            return items.GetEnumerator();
        }
    }

    public sealed class PageDocument : IHTMLDocument2, IHTMLDocument3
    {
        // Cookies by host, for the whole session like the browser's own store.
        private static readonly Dictionary<string, List<string[]>> cookies = new Dictionary<string, List<string[]>>();

        internal readonly AxWebBrowser Owner;
        internal readonly string Url;
        internal readonly PageElement Root;
        internal PageBody Body;

        // An XML document (a feed): every element is shown, each on its own line. HTML set
        // through innerHTML makes it an HTML page.
        internal bool Xml;

        // Filled by Render.
        internal string Shown = "";
        internal List<TextNode> ShownTexts = new List<TextNode>();
        internal List<PageElement> ShownLinks = new List<PageElement>();
        internal List<PageInput> ShownInputs = new List<PageInput>();

        internal PageDocument(AxWebBrowser owner, string url, string html)
        {
            Owner = owner;
            Url = url;
            Root = new PageElement(this, "#document");
            Xml = html.TrimStart('\uFEFF').TrimStart().StartsWith("<?xml", StringComparison.OrdinalIgnoreCase);
            HtmlParser.Parse(this, Root, html);
            Body = Root.Descendants().OfType<PageBody>().FirstOrDefault();
            if (Body == null)
            {
                // No <body>: everything but the head goes into one.
                PageElement holder = Root.Children.OfType<PageElement>().FirstOrDefault(e => e.Tag == "html") ?? Root;
                Body = new PageBody(this);
                foreach (PageNode node in holder.Children.Where(n => !(n is PageElement) || !HtmlParser.IsHidden(this, ((PageElement)n).Tag)).ToList())
                {
                    holder.Children.Remove(node);
                    Body.Children.Add(node);
                    node.Parent = Body;
                }
                holder.Children.Add(Body);
                Body.Parent = holder;
            }
        }

        public string title
        {
            get
            {
                PageElement element = TitleElement();
                return element == null ? "" : string.Concat(element.Children.OfType<TextNode>().Select(t => t.Text)).Trim();
            }
            set
            {
                PageElement element = TitleElement();
                if (element == null)
                {
                    element = new PageElement(this, "title");
                    element.Parent = Root;
                    Root.Children.Insert(0, element);
                }
                element.Children.Clear();
                element.Children.Add(new TextNode { Text = value ?? "", Parent = element });
                Owner.TitleSet(this);
            }
        }

        public string url
        {
            get { return Url; }
        }

        public string cookie
        {
            get
            {
                List<string[]> list;
                return cookies.TryGetValue(Host(), out list) ? string.Join("; ", list.Select(c => c[0] + "=" + c[1])) : "";
            }
            // This stub ignores expires, path, domain and secure, and keeps cookies in a static
            // per-host dictionary for the life of the process. The browser's cookie store honours
            // those attributes, so expired cookies vanish and path-scoped cookies stay limited to
            // their path.
            set
            {
                // "name=value; expires=...": only name and value are kept.
                string pair = (value ?? "").Split(';')[0].Trim();
                int equals = pair.IndexOf('=');
                string name = equals < 0 ? pair : pair.Substring(0, equals).Trim();
                string content = equals < 0 ? "" : pair.Substring(equals + 1).Trim();
                List<string[]> list;
                if (!cookies.TryGetValue(Host(), out list))
                {
                    list = new List<string[]>();
                    cookies[Host()] = list;
                }
                list.RemoveAll(c => c[0] == name);
                list.Add(new[] { name, content });
            }
        }

        public IHTMLElement body
        {
            get { return Body; }
        }

        public IHTMLElementCollection all
        {
            get { return new PageElements(Root.Descendants()); }
        }

        public IHTMLElementCollection links
        {
            get { return new PageElements(Root.Descendants().Where(e => e.Tag == "a" && e.Attribute("href") != null)); }
        }

        public IHTMLSelectionObject selection
        {
            get { return new PageSelection(this); }
        }

        public IHTMLElement getElementById(string v)
        {
            return Root.Descendants().FirstOrDefault(e => string.Equals(e.id, v, StringComparison.OrdinalIgnoreCase));
        }

        /// <summary>The html element; the body when the page was written without one.</summary>
        public IHTMLElement documentElement
        {
            get { return Root.Children.OfType<PageElement>().FirstOrDefault(e => e.Tag == "html") ?? Body; }
        }

        public IHTMLElementCollection getElementsByTagName(string v)
        {
            return new PageElements(Root.Descendants().Where(e => v == "*" || string.Equals(e.Tag, v, StringComparison.OrdinalIgnoreCase)));
        }

        internal PageElement TitleElement()
        {
            return Root.Descendants().FirstOrDefault(e => e.Tag == "title");
        }

        internal string Resolve(string href)
        {
            Uri baseUri;
            Uri result;
            if (Uri.TryCreate(Url, UriKind.Absolute, out baseUri) && Uri.TryCreate(baseUri, href.Trim(), out result))
            {
                return result.AbsoluteUri;
            }
            return href;
        }

        private string Host()
        {
            Uri uri;
            return Uri.TryCreate(Url, UriKind.Absolute, out uri) ? uri.Host.ToLowerInvariant() : "";
        }

        // Line breaks are CRLF, like MSHTML's text; each of the two counts as a character.
        internal string ShownText(int start, int end)
        {
            start = Math.Max(0, Math.Min(start, Shown.Length));
            end = Math.Max(start, Math.Min(end, Shown.Length));
            return Shown.Substring(start, end - start);
        }

        // Replaces a span of the shown text with plain text; returns the change in length.
        internal int ReplaceText(int start, int end, string text)
        {
            string value = Regex.Replace(text ?? "", @"\s+", " ");
            int before = Shown.Length;
            bool placed = false;
            foreach (TextNode node in ShownTexts)
            {
                int from = Math.Max(start, node.Start);
                int to = Math.Min(end, node.End);
                if (from > to || (from == to && start < end))
                {
                    continue;
                }
                int cut = from - node.Start + node.Skip;
                node.Text = node.Text.Substring(0, cut) + (placed ? "" : value) + node.Text.Substring(to - node.Start + node.Skip);
                placed = true;
            }
            if (!placed)
            {
                TextNode next = ShownTexts.FirstOrDefault(t => t.Start >= start);
                if (next != null)
                {
                    next.Text = next.Text.Substring(0, next.Skip) + value + " " + next.Text.Substring(next.Skip);
                }
                else
                {
                    Body.Children.Add(new TextNode { Text = " " + value, Parent = Body });
                }
            }
            Render();
            return Shown.Length - before;
        }

        /// <summary>Lays the page out as text and shows it if it is its browser's page.</summary>
        internal void Render()
        {
            var layout = new Layout(this);
            foreach (PageNode node in Root.Children)
            {
                layout.Walk(node);
            }
            Shown = layout.Text.ToString();
            ShownTexts = layout.Texts;
            ShownLinks = layout.Links;
            ShownInputs = layout.Inputs;
            Owner.ShowPage(this);
        }

        private sealed class Layout
        {
            internal readonly StringBuilder Text = new StringBuilder();
            internal readonly List<TextNode> Texts = new List<TextNode>();
            internal readonly List<PageElement> Links = new List<PageElement>();
            internal readonly List<PageInput> Inputs = new List<PageInput>();
            private readonly PageDocument doc;
            private bool space;

            internal Layout(PageDocument doc)
            {
                this.doc = doc;
            }

            internal void Walk(PageNode node)
            {
                var text = node as TextNode;
                if (text != null)
                {
                    Add(text);
                    return;
                }
                var element = (PageElement)node;
                string tag = element.Tag;
                if (HtmlParser.IsHidden(doc, tag))
                {
                    element.Start = element.End = Text.Length;
                    return;
                }
                if (tag == "br")
                {
                    Text.Append("\r\n");
                    space = false;
                    element.Start = element.End = Text.Length;
                    return;
                }
                int lines = tag == "p" || Regex.IsMatch(tag, "^h[1-6]$") ? 2 : HtmlParser.IsBlock(doc, tag) ? 1 : 0;
                Break(lines);
                if ((tag == "td" || tag == "th") && Text.Length > 0 && Text[Text.Length - 1] != '\n')
                {
                    Text.Append('\t');
                    space = false;
                }
                element.Start = Text.Length;
                foreach (PageNode child in element.Children)
                {
                    Walk(child);
                }
                element.End = Text.Length;
                while (element.Start < element.End && char.IsWhiteSpace(Text[element.Start]))
                {
                    element.Start++;
                }
                while (element.End > element.Start && char.IsWhiteSpace(Text[element.End - 1]))
                {
                    element.End--;
                }
                Break(lines);
                if (tag == "a" && element.Attribute("href") != null)
                {
                    Links.Add(element);
                }
                if (element is PageInput)
                {
                    Inputs.Add((PageInput)element);
                }
            }

            // Text is already collapsed to single spaces; a space at either end is shown only
            // between two words.
            private void Add(TextNode node)
            {
                Texts.Add(node);
                string s = node.Text;
                int from = 0;
                int to = s.Length;
                if (to > from && s[from] == ' ')
                {
                    from++;
                    space = true;
                }
                bool trailing = to > from && s[to - 1] == ' ';
                if (trailing)
                {
                    to--;
                }
                if (to > from)
                {
                    if (space && Text.Length > 0 && !char.IsWhiteSpace(Text[Text.Length - 1]))
                    {
                        Text.Append(' ');
                    }
                    space = false;
                }
                node.Skip = from;
                node.Start = Text.Length;
                Text.Append(s, from, to - from);
                node.End = Text.Length;
                space |= trailing;
            }

            private void Break(int lines)
            {
                if (lines == 0 || Text.Length == 0)
                {
                    return;
                }
                space = false;
                int have = 0;
                while (2 * have < Text.Length && Text[Text.Length - 1 - 2 * have] == '\n')
                {
                    have++;
                }
                for (; have < lines; have++)
                {
                    Text.Append("\r\n");
                }
            }
        }
    }

    internal static class HtmlParser
    {
        private static readonly HashSet<string> voids = new HashSet<string> { "br", "img", "input", "hr", "meta", "link", "area", "base", "col", "param", "wbr", "embed", "source", "frame" };
        private static readonly HashSet<string> blocks = new HashSet<string> { "p", "div", "ul", "ol", "li", "table", "tr", "h1", "h2", "h3", "h4", "h5", "h6", "blockquote", "dl", "dt", "dd", "pre", "form", "hr", "center", "address", "fieldset", "body" };
        private static readonly HashSet<string> hidden = new HashSet<string> { "head", "title", "script", "style", "meta", "link" };

        // Elements whose start tag closes an open one of the same kind (an unclosed <li>, <p>...).
        private static readonly HashSet<string> siblings = new HashSet<string> { "p", "li", "tr", "td", "th", "option", "dt", "dd" };

        internal static bool IsBlock(PageDocument doc, string tag)
        {
            return doc.Xml || blocks.Contains(tag);
        }

        internal static bool IsHidden(PageDocument doc, string tag)
        {
            return !doc.Xml && hidden.Contains(tag);
        }

        /// <summary>Parses HTML (or XML) and appends what it finds to the children of into.</summary>
        internal static void Parse(PageDocument doc, PageElement into, string html)
        {
            var open = new List<PageElement> { into };
            int i = 0;
            int n = html.Length;
            while (i < n)
            {
                int lt = html.IndexOf('<', i);
                if (lt < 0)
                {
                    lt = n;
                }
                if (lt > i)
                {
                    AddText(open, Decode(html.Substring(i, lt - i)), false);
                }
                i = lt;
                if (i >= n)
                {
                    break;
                }
                if (string.CompareOrdinal(html, i, "<!--", 0, 4) == 0)
                {
                    i = After(html, i + 4, "-->");
                }
                else if (string.CompareOrdinal(html, i, "<![CDATA[", 0, 9) == 0)
                {
                    int end = html.IndexOf("]]>", i + 9, StringComparison.Ordinal);
                    end = end < 0 ? n : end;
                    AddText(open, Regex.Replace(html.Substring(i + 9, end - i - 9), @"\s+", " "), false);
                    i = Math.Min(n, end + 3);
                }
                else if (i + 1 < n && (html[i + 1] == '!' || html[i + 1] == '?'))
                {
                    i = After(html, i, ">");
                }
                else if (i + 2 < n && html[i + 1] == '/' && char.IsLetter(html[i + 2]))
                {
                    int p = i + 2;
                    string name = Name(html, ref p);
                    i = After(html, p, ">");
                    int index = open.FindLastIndex(e => e.Tag == name);
                    if (index > 0)
                    {
                        open.RemoveRange(index, open.Count - index);
                    }
                }
                else if (i + 1 < n && char.IsLetter(html[i + 1]))
                {
                    i = StartTag(doc, open, html, i);
                }
                else
                {
                    AddText(open, "<", false);
                    i++;
                }
            }
        }

        private static int StartTag(PageDocument doc, List<PageElement> open, string html, int i)
        {
            int n = html.Length;
            int p = i + 1;
            string name = Name(html, ref p);
            var attributes = new List<string[]>();
            bool closed = false;
            while (p < n)
            {
                char c = html[p];
                if (char.IsWhiteSpace(c))
                {
                    p++;
                    continue;
                }
                if (c == '>')
                {
                    p++;
                    break;
                }
                if (c == '/')
                {
                    closed = p + 1 < n && html[p + 1] == '>';
                    p++;
                    continue;
                }
                int start = p;
                while (p < n && !char.IsWhiteSpace(html[p]) && "=>/".IndexOf(html[p]) < 0)
                {
                    p++;
                }
                string attribute = html.Substring(start, p - start).ToLowerInvariant();
                if (attribute.Length == 0)
                {
                    p++;
                    continue;
                }
                while (p < n && char.IsWhiteSpace(html[p]))
                {
                    p++;
                }
                string value = "";
                if (p < n && html[p] == '=')
                {
                    p++;
                    while (p < n && char.IsWhiteSpace(html[p]))
                    {
                        p++;
                    }
                    if (p < n && (html[p] == '"' || html[p] == '\''))
                    {
                        int end = html.IndexOf(html[p], p + 1);
                        end = end < 0 ? n : end;
                        value = html.Substring(p + 1, end - p - 1);
                        p = Math.Min(n, end + 1);
                    }
                    else
                    {
                        start = p;
                        while (p < n && !char.IsWhiteSpace(html[p]) && html[p] != '>')
                        {
                            p++;
                        }
                        value = html.Substring(start, p - start);
                    }
                }
                if (!attributes.Any(a => a[0] == attribute))
                {
                    attributes.Add(new[] { attribute, WebUtility.HtmlDecode(value) });
                }
            }

            // Close what this tag ends implicitly: a sibling of the same kind, or a paragraph.
            if (siblings.Contains(name) && !doc.Xml)
            {
                for (int k = open.Count - 1; k >= Math.Max(1, open.Count - 2); k--)
                {
                    if (open[k].Tag == name)
                    {
                        open.RemoveRange(k, open.Count - k);
                        break;
                    }
                }
            }
            if (open.Count > 1 && open[open.Count - 1].Tag == "p" && blocks.Contains(name))
            {
                open.RemoveAt(open.Count - 1);
            }

            PageElement element;
            string type = (attributes.Where(a => a[0] == "type").Select(a => a[1]).FirstOrDefault() ?? "text").Trim().ToLowerInvariant();
            if (name == "body")
            {
                element = new PageBody(doc);
            }
            else if (name == "input" && (type == "text" || type == ""))
            {
                element = new PageInput(doc);
            }
            else
            {
                element = new PageElement(doc, name);
            }
            element.Attributes.AddRange(attributes);
            PageElement parent = open[open.Count - 1];
            element.Parent = parent;
            parent.Children.Add(element);

            if (!doc.Xml && (name == "script" || name == "style" || name == "title" || name == "textarea"))
            {
                // Their content is text up to the end tag.
                int end = html.IndexOf("</" + name, p, StringComparison.OrdinalIgnoreCase);
                end = end < 0 ? n : end;
                string content = html.Substring(p, end - p);
                bool raw = name == "script" || name == "style";
                element.Children.Add(new TextNode { Text = raw ? content : Decode(content), Raw = raw, Parent = element });
                return end < n ? After(html, end, ">") : n;
            }
            if (!closed && (doc.Xml || !voids.Contains(name)))
            {
                open.Add(element);
            }
            return p;
        }

        private static void AddText(List<PageElement> open, string text, bool raw)
        {
            PageElement parent = open[open.Count - 1];
            parent.Children.Add(new TextNode { Text = text, Raw = raw, Parent = parent });
        }

        // White space collapsed to single spaces, entities decoded, no-break spaces as spaces.
        private static string Decode(string text)
        {
            return WebUtility.HtmlDecode(Regex.Replace(text, @"\s+", " ")).Replace('\u00A0', ' ');
        }

        private static string Name(string html, ref int p)
        {
            int start = p;
            while (p < html.Length && (char.IsLetterOrDigit(html[p]) || "-_:".IndexOf(html[p]) >= 0))
            {
                p++;
            }
            return html.Substring(start, p - start).ToLowerInvariant();
        }

        private static int After(string html, int from, string mark)
        {
            int index = html.IndexOf(mark, Math.Min(from, html.Length), StringComparison.Ordinal);
            return index < 0 ? html.Length : index + mark.Length;
        }

        /// <summary>Writes a node as HTML, only the parts that touch the span [start, end] of the shown text.</summary>
        internal static void Write(PageNode node, StringBuilder sb, int start, int end)
        {
            var text = node as TextNode;
            if (text != null)
            {
                if (text.Raw || start == 0 && end == int.MaxValue)
                {
                    sb.Append(text.Raw ? text.Text : WebUtility.HtmlEncode(text.Text));
                }
                else if (text.Start < end && text.End > start)
                {
                    int from = Math.Max(start, text.Start) - text.Start + text.Skip;
                    int to = Math.Min(end, text.End) - text.Start + text.Skip;
                    sb.Append(WebUtility.HtmlEncode(text.Text.Substring(from, to - from)));
                }
                return;
            }
            var element = (PageElement)node;
            bool touches = element.Start == element.End
                ? element.Start >= start && element.Start <= end
                : element.Start < end && element.End > start;
            if (!(start == 0 && end == int.MaxValue) && (IsHidden(element.Doc, element.Tag) || !touches))
            {
                return;
            }
            sb.Append('<').Append(element.Tag);
            foreach (string[] pair in element.Attributes)
            {
                sb.Append(' ').Append(pair[0]).Append("=\"").Append(WebUtility.HtmlEncode(pair[1])).Append('"');
            }
            sb.Append('>');
            if (voids.Contains(element.Tag) && !element.Doc.Xml)
            {
                return;
            }
            foreach (PageNode child in element.Children)
            {
                Write(child, sb, start, end);
            }
            sb.Append("</").Append(element.Tag).Append('>');
        }
    }
}
