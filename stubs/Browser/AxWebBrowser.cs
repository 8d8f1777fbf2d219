// Stand-in renderer for the Internet Explorer WebBrowser control (AxSHDocVw.AxWebBrowser); not
// the vendor's code. It loads a file, a folder or an http page, shows the page's text in a
// read-only RichTextBox (links clickable, text inputs as TextBoxes under the text) and exposes
// the page as an MSHTML document (Page.cs). No JavaScript runs: scripts are dropped.
namespace AxSHDocVw
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Drawing;
    using System.IO;
    using System.Linq;
    using System.Net;
    using System.Text;
    using System.Text.RegularExpressions;
    using System.Threading;
    using System.Windows.Forms;
    using MSHTML;
    using SHDocVw;

    public delegate void DWebBrowserEvents2_BeforeNavigate2EventHandler(object sender, DWebBrowserEvents2_BeforeNavigate2Event e);
    public delegate void DWebBrowserEvents2_NavigateComplete2EventHandler(object sender, DWebBrowserEvents2_NavigateComplete2Event e);
    public delegate void DWebBrowserEvents2_DocumentCompleteEventHandler(object sender, DWebBrowserEvents2_DocumentCompleteEvent e);
    public delegate void DWebBrowserEvents2_TitleChangeEventHandler(object sender, DWebBrowserEvents2_TitleChangeEvent e);
    public delegate void DWebBrowserEvents2_NewWindow3EventHandler(object sender, DWebBrowserEvents2_NewWindow3Event e);

    public class DWebBrowserEvents2_BeforeNavigate2Event
    {
        public object pDisp;
        public object uRL;

        /// <summary>Set to true to stop the navigation.</summary>
        public bool cancel;

        /// <summary>
        /// Unlike the real event, this one carries no flags, target frame name, post data or
        /// headers, and pDisp is always the control itself.
        /// </summary>
        public DWebBrowserEvents2_BeforeNavigate2Event(object pDisp, object uRL, bool cancel)
        {
            this.pDisp = pDisp;
            this.uRL = uRL;
            this.cancel = cancel;
        }
    }

    public class DWebBrowserEvents2_NavigateComplete2Event
    {
        public object pDisp;
        public object uRL;

        public DWebBrowserEvents2_NavigateComplete2Event(object pDisp, object uRL)
        {
            this.pDisp = pDisp;
            this.uRL = uRL;
        }
    }

    public class DWebBrowserEvents2_DocumentCompleteEvent
    {
        public object pDisp;
        public object uRL;

        public DWebBrowserEvents2_DocumentCompleteEvent(object pDisp, object uRL)
        {
            this.pDisp = pDisp;
            this.uRL = uRL;
        }
    }

    public class DWebBrowserEvents2_TitleChangeEvent
    {
        public string text;

        public DWebBrowserEvents2_TitleChangeEvent(string text)
        {
            this.text = text;
        }
    }

    public class DWebBrowserEvents2_NewWindow3Event
    {
        /// <summary>Set to another AxWebBrowser to have the page opened there.</summary>
        public object ppDisp;
        public bool cancel;
        public string bstrUrl;

        /// <summary>
        /// The real event also carries flags and the URL of the page that opened the window; this
        /// one has neither.
        /// </summary>
        public DWebBrowserEvents2_NewWindow3Event(object ppDisp, bool cancel, string bstrUrl)
        {
            this.ppDisp = ppDisp;
            this.cancel = cancel;
            this.bstrUrl = bstrUrl;
        }
    }

    public class AxWebBrowser : Control, ISupportInitialize
    {
        private readonly RichTextBox box = new RichTextBox();
        private readonly FlowLayoutPanel inputs = new FlowLayoutPanel();
        private readonly SynchronizationContext ui;
        private readonly List<string> history = new List<string>();
        private readonly float baseSize;
        private Font linkFont;

        // The text size, as the browser keeps it: for every page.
        private static int zoom = 2;
        private int historyIndex = -1;
        private PageDocument page;

        // Counts the navigations; a load whose number is no longer the last is dropped.
        private int navigation;

        public AxWebBrowser()
        {
            ui = SynchronizationContext.Current as WindowsFormsSynchronizationContext ?? new WindowsFormsSynchronizationContext();
            box.ReadOnly = true;
            box.HideSelection = false;
            box.BackColor = SystemColors.Window;
            box.Dock = DockStyle.Fill;
            baseSize = box.Font.Size;
            Zoom();
            box.MouseUp += BoxMouseUp;
            box.MouseMove += BoxMouseMove;
            inputs.Dock = DockStyle.Bottom;
            inputs.AutoSize = true;
            inputs.Visible = false;
            Controls.Add(box);
            Controls.Add(inputs);
        }

        public event DWebBrowserEvents2_BeforeNavigate2EventHandler BeforeNavigate2;
        public event DWebBrowserEvents2_NavigateComplete2EventHandler NavigateComplete2;
        public event DWebBrowserEvents2_DocumentCompleteEventHandler DocumentComplete;
        public event DWebBrowserEvents2_TitleChangeEventHandler TitleChange;
        public event DWebBrowserEvents2_NewWindow3EventHandler NewWindow3;

        /// <summary>Kept for the designer code; Nothing is fine.</summary>
        public AxHost.State OcxState { get; set; }

        /// <summary>The page (a PageDocument: IHTMLDocument2, IHTMLDocument3), null before the first load.</summary>
        public object Document
        {
            get { return page; }
        }

        public string LocationURL
        {
            get { return page == null ? "" : page.Url; }
        }

        /// <summary>The page's title, else its file name or URL.</summary>
        public string LocationName
        {
            get
            {
                if (page == null)
                {
                    return "";
                }
                if (page.title.Length > 0)
                {
                    return page.title;
                }
                Uri uri;
                return Uri.TryCreate(page.Url, UriKind.Absolute, out uri) && uri.IsFile ? Path.GetFileName(uri.LocalPath) : page.Url;
            }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        /// <summary>
        /// OLECMDID_ZOOM: pvaIn 0 (smallest) to 4 (largest) sets the text size; null reads it into pvaOut.
        /// OLECMDID_PRINT: the print dialog, then the page's text on the printer chosen.
        /// </summary>
        public void ExecWB(OLECMDID cmdID, OLECMDEXECOPT cmdexecopt, ref object pvaIn, ref object pvaOut)
        {
            if (cmdID == OLECMDID.OLECMDID_PRINT)
            {
                // The execution option is ignored, so the print dialog is shown even for
                // OLECMDEXECOPT_DONTPROMPTUSER, which the real control honors.
                Print();
                return;
            }
            if (cmdID != OLECMDID.OLECMDID_ZOOM)
            {
                // Every other command is ignored without error; the real control carries out many
                // more, such as copy or select all.
                return;
            }
            if (pvaIn == null)
            {
                pvaOut = zoom;
                return;
            }
            zoom = Math.Max(0, Math.Min(4, Convert.ToInt32(pvaIn)));
            Zoom();
            if (page != null)
            {
                ShowPage(page);
            }
        }

        private void Zoom()
        {
            box.Font = new Font(box.Font.FontFamily, baseSize * new[] { 0.7f, 0.85f, 1f, 1.25f, 1.5f }[zoom]);
            linkFont = new Font(box.Font, FontStyle.Underline);
        }

        private void Print()
        {
            using (var document = new System.Drawing.Printing.PrintDocument())
            using (var dialog = new PrintDialog())
            {
                dialog.Document = document;
                // With no printer installed nothing is printed.
                if (dialog.ShowDialog(this) != DialogResult.OK || !document.PrinterSettings.IsValid)
                {
                    return;
                }
                string rest = box.Text;
                document.PrintPage += (sender, e) =>
                {
                    int chars, lines;
                    e.Graphics.MeasureString(rest, box.Font, e.MarginBounds.Size, StringFormat.GenericDefault, out chars, out lines);
                    e.Graphics.DrawString(rest.Substring(0, chars), box.Font, Brushes.Black, e.MarginBounds, StringFormat.GenericDefault);
                    rest = rest.Substring(chars);
                    e.HasMorePages = rest.Length > 0;
                };
                document.Print();
            }
        }

        /// <summary>Loads a file or folder path, a file:// URL or an http URL; the events follow.</summary>
        public void Navigate(string URL)
        {
            Load(URL, -1);
        }

        /// <summary>Loads the page again (hides Control.Refresh, which only repaints).</summary>
        public new void Refresh()
        {
            if (historyIndex >= 0)
            {
                Load(history[historyIndex], historyIndex);
            }
        }

        public void GoBack()
        {
            // With no earlier entry nothing happens; the real GoBack throws in that case.
            if (historyIndex > 0)
            {
                Load(history[historyIndex - 1], historyIndex - 1);
            }
        }

        public void Stop()
        {
            // Only the navigation counter moves: a download already started still runs on its
            // worker thread, and its result is dropped when it arrives.
            navigation++;
        }

        // at: the history entry this load shows, or -1 for a new one.
        private void Load(string url, int at)
        {
            int id = ++navigation;
            ui.Post(state => Begin(id, url, at), null);
        }

        private void Begin(int id, string url, int at)
        {
            if (id != navigation)
            {
                return;
            }
            var before = new DWebBrowserEvents2_BeforeNavigate2Event(this, url, false);
            if (BeforeNavigate2 != null)
            {
                BeforeNavigate2(this, before);
            }
            if (id != navigation)
            {
                return;
            }
            if (before.cancel)
            {
                Stop();
                return;
            }
            string target = Absolute(url);
            if (target.StartsWith("http", StringComparison.OrdinalIgnoreCase))
            {
                ThreadPool.QueueUserWorkItem(state =>
                {
                    string html = Download(target);
                    ui.Post(done => Finish(id, target, html, at), null);
                });
            }
            else
            {
                Finish(id, target, ReadLocal(target), at);
            }
        }

        private void Finish(int id, string url, string html, int at)
        {
            if (id != navigation)
            {
                return;
            }
            // The page is already parsed and shown when NavigateComplete2 is raised; in the real
            // control that event comes while the document is still loading.
            page = new PageDocument(this, url, html);
            page.Render();
            if (at < 0)
            {
                history.RemoveRange(historyIndex + 1, history.Count - historyIndex - 1);
                history.Add(url);
                historyIndex = history.Count - 1;
            }
            else
            {
                historyIndex = at;
            }
            if (NavigateComplete2 != null)
            {
                NavigateComplete2(this, new DWebBrowserEvents2_NavigateComplete2Event(this, url));
            }
            if (id != navigation)
            {
                return;
            }
            if (TitleChange != null)
            {
                TitleChange(this, new DWebBrowserEvents2_TitleChangeEvent(LocationName));
            }
            if (id != navigation)
            {
                return;
            }
            if (DocumentComplete != null)
            {
                DocumentComplete(this, new DWebBrowserEvents2_DocumentCompleteEvent(this, url));
            }
        }

        // A URL with a scheme is kept; a path becomes a file:// URL; anything else is taken as http.
        private static string Absolute(string url)
        {
            url = (url ?? "").Trim();
            if (url.StartsWith("about:", StringComparison.OrdinalIgnoreCase))
            {
                return url;
            }
            string path = url;
            if (url.StartsWith("file:", StringComparison.OrdinalIgnoreCase))
            {
                path = new Uri(url).LocalPath;
            }
            else if (Regex.IsMatch(url, "^[a-zA-Z][a-zA-Z0-9+.-]+:"))
            {
                return url;
            }
            if (Path.DirectorySeparatorChar == '/')
            {
                path = path.Replace('\\', '/');
            }
            if (File.Exists(path) || Directory.Exists(path) || Path.IsPathRooted(path) || url.StartsWith("file:", StringComparison.OrdinalIgnoreCase))
            {
                return new Uri(Path.GetFullPath(path)).AbsoluteUri;
            }
            return "http://" + url;
        }

        // Runs on a worker thread; WebClient goes through the http_proxy setting under Mono.
        private static string Download(string url)
        {
            try
            {
                using (var client = new WebClient())
                {
                    // Text is always decoded as UTF-8, unlike the real control, which follows the
                    // charset declared by the server or the page.
                    client.Encoding = Encoding.UTF8;
                    return client.DownloadString(url);
                }
            }
            catch (WebException ex)
            {
                return ErrorPage(url, ex.Message);
            }
        }

        private static string ReadLocal(string url)
        {
            if (url.StartsWith("about:", StringComparison.OrdinalIgnoreCase))
            {
                return "";
            }
            string path = new Uri(url).LocalPath;
            if (File.Exists(path))
            {
                return File.ReadAllText(path);
            }
            if (!Directory.Exists(path))
            {
                return ErrorPage(url, "The file was not found.");
            }
            // A folder: its folders and files as links.
            var html = new StringBuilder("<html><head><title>" + WebUtility.HtmlEncode(Path.GetFileName(path.TrimEnd('/')) ?? path) + "</title></head><body>");
            foreach (string entry in Directory.GetDirectories(path).OrderBy(e => e).Concat(Directory.GetFiles(path).OrderBy(e => e)))
            {
                string name = Path.GetFileName(entry) + (Directory.Exists(entry) ? "/" : "");
                html.Append("<a href=\"" + WebUtility.HtmlEncode(new Uri(entry).AbsoluteUri) + "\">" + WebUtility.HtmlEncode(name) + "</a><br>");
            }
            return html.Append("</body></html>").ToString();
        }

        private static string ErrorPage(string url, string message)
        {
            return "<html><head><title>The page cannot be displayed</title></head><body><p>The page cannot be displayed</p><p>"
                + WebUtility.HtmlEncode(url) + "<br>" + WebUtility.HtmlEncode(message) + "</p></body></html>";
        }

        // Called by the page when it has been laid out again.
        internal void ShowPage(PageDocument doc)
        {
            if (doc != page)
            {
                return;
            }
            box.Text = doc.Shown;
            foreach (PageElement link in doc.ShownLinks)
            {
                box.Select(link.Start, link.End - link.Start);
                box.SelectionColor = Color.Blue;
                box.SelectionFont = linkFont;
            }
            box.Select(0, 0);

            inputs.Controls.Clear();
            foreach (PageInput input in doc.ShownInputs)
            {
                string label = input.Attribute("title") ?? input.Attribute("name") ?? input.id;
                inputs.Controls.Add(new Label { Text = label, AutoSize = true, Margin = new Padding(3, 6, 0, 0) });
                var text = new TextBox { Text = input.value, Width = 160, Tag = input };
                bool changed = false;
                text.TextChanged += (s, e) =>
                {
                    if (text.Tag == input)
                    {
                        input.Typed(text.Text);
                        changed = true;
                    }
                };
                text.KeyUp += (s, e) => input.Raise(sink => sink.onkeyup(new PageEvent()));
                text.Leave += (s, e) =>
                {
                    if (changed)
                    {
                        changed = false;
                        input.Raise(sink => sink.onchange(new PageEvent()));
                    }
                    input.Raise(sink => sink.onblur(new PageEvent()));
                };
                input.Box = text;
                inputs.Controls.Add(text);
            }
            inputs.Visible = doc.ShownInputs.Count > 0;
        }

        internal void TitleSet(PageDocument doc)
        {
            if (doc == page && TitleChange != null)
            {
                TitleChange(this, new DWebBrowserEvents2_TitleChangeEvent(LocationName));
            }
        }

        // { start, length } of the selection in the box.
        internal int[] Selected(PageDocument doc)
        {
            // Mono's SelectionLength counts line ends more than once; the selected text does not.
            return doc == page ? new[] { box.SelectionStart, box.SelectedText.Length } : new[] { 0, 0 };
        }

        internal void SelectText(PageDocument doc, int start, int end)
        {
            if (doc == page)
            {
                box.Select(start, end - start);
            }
        }

        internal void Highlight(PageDocument doc, int start, int end, Color color)
        {
            if (doc != page)
            {
                return;
            }
            int from = box.SelectionStart;
            int length = box.SelectionLength;
            box.Select(start, end - start);
            box.SelectionBackColor = color;
            // Mono's RichTextBox does not paint back colors: the text takes a dark shade of it.
            box.SelectionColor = ControlPaint.Dark(color, 0.5f);
            box.Select(from, length);
        }

        internal void ScrollTo(PageDocument doc, int position)
        {
            if (doc != page)
            {
                return;
            }
            int start = box.SelectionStart;
            int length = box.SelectionLength;
            box.Select(position, 0);
            box.ScrollToCaret();
            box.Select(start, length);
        }

        internal int PageHeight()
        {
            int height = inputs.Visible ? inputs.Height : 0;
            if (box.TextLength > 0)
            {
                height += box.GetPositionFromCharIndex(box.TextLength - 1).Y - box.GetPositionFromCharIndex(0).Y + box.Font.Height + 4;
            }
            return height;
        }

        private PageElement LinkAt(Point point)
        {
            if (page == null || box.TextLength == 0)
            {
                return null;
            }
            int index = box.GetCharIndexFromPosition(point);
            return page.ShownLinks.FirstOrDefault(a => a.Start <= index && index < a.End);
        }

        private void BoxMouseMove(object sender, MouseEventArgs e)
        {
            box.Cursor = LinkAt(e.Location) != null ? Cursors.Hand : Cursors.IBeam;
        }

        private void BoxMouseUp(object sender, MouseEventArgs e)
        {
            PageElement link = e.Button == MouseButtons.Left && box.SelectionLength == 0 ? LinkAt(e.Location) : null;
            if (link == null)
            {
                return;
            }
            string href = link.Attribute("href").Trim();
            // Fragment links do nothing here, where the real control scrolls to the anchor;
            // javascript: links do nothing because no script runs.
            if (href.StartsWith("#") || href.StartsWith("javascript:", StringComparison.OrdinalIgnoreCase))
            {
                return;
            }
            href = (string)link.getAttribute("href");
            // Any target but _blank opens in this control; the real control opens a named target
            // that is not yet a frame or window in a new window too.
            if (!string.Equals(link.Attribute("target"), "_blank", StringComparison.OrdinalIgnoreCase))
            {
                Navigate(href);
                return;
            }
            var window = new DWebBrowserEvents2_NewWindow3Event(null, false, href);
            if (NewWindow3 != null)
            {
                NewWindow3(this, window);
            }
            var other = window.ppDisp as AxWebBrowser;
            // When no handler sets ppDisp, the link is not opened anywhere; the real control opens
            // a new browser window unless the event is cancelled.
            if (!window.cancel && other != null)
            {
                other.Navigate(href);
            }
        }
    }
}
