// The MSHTML document object model members the program uses: the page, its elements, the
// selection and text ranges. stubs/Browser implements them.
namespace MSHTML
{
    using System.Collections;
    using System.Runtime.CompilerServices;

    public interface IHTMLDocument2
    {
        string title { get; set; }
        string url { get; }
        string cookie { get; set; }
        IHTMLElement body { get; }
        IHTMLElementCollection all { get; }

        /// <summary>The &lt;a&gt; elements that have an href.</summary>
        IHTMLElementCollection links { get; }
        IHTMLSelectionObject selection { get; }
    }

    public interface IHTMLDocument3
    {
        IHTMLElement documentElement { get; }
        IHTMLElement getElementById(string v);
        IHTMLElementCollection getElementsByTagName(string v);
    }

    public interface IHTMLElement
    {
        string id { get; }

        /// <summary>Upper case, e.g. "DIV".</summary>
        string tagName { get; }
        string innerText { get; }

        /// <summary>Setting it replaces the element's content and shows the page again.</summary>
        string innerHTML { get; set; }
        string outerHTML { get; }

        /// <summary>Null when the element has no such attribute; href and src come back absolute.</summary>
        object getAttribute(string strAttributeName, int lFlags = 0);
        void setAttribute(string strAttributeName, object AttributeValue, int lFlags = 0);
    }

    public interface IHTMLBodyElement
    {
        IHTMLTxtRange createTextRange();
    }

    public interface IHTMLInputElement
    {
        string type { get; }
        string value { get; set; }
        string name { get; }
    }

    public interface IHTMLElementCollection : IEnumerable
    {
        int length { get; }

        /// <summary>By id (or name) when given a string, else by index; null when absent.</summary>
        [IndexerName("item")]
        IHTMLElement this[object name] { get; }
    }

    public interface IHTMLSelectionObject
    {
        /// <summary>An IHTMLTxtRange over the selected text (empty, at the caret, when none is).</summary>
        object createRange();
        void empty();
    }

    /// <summary>
    /// A span of the page's shown text. Units are "character", "word", "sentence" and "textedit";
    /// "how" names two end points, e.g. "StartToEnd" (case does not matter).
    /// </summary>
    public interface IHTMLTxtRange
    {
        string text { get; set; }
        IHTMLTxtRange duplicate();
        void scrollIntoView(bool fStart = true);
        void collapse(bool Start = true);
        int moveStart(string Unit, int Count = 1);
        int moveEnd(string Unit, int Count = 1);
        void select();
        void moveToElementText(IHTMLElement element);
        int compareEndPoints(string how, IHTMLTxtRange SourceRange);

        /// <summary>
        /// Searches from the range's start to its end, or Count characters on when that reaches
        /// further; a negative Count searches backwards. Flags: 2 whole word, 4 match case.
        /// </summary>
        bool findText(string String, int Count = 1073741823, int Flags = 0);

        /// <summary>"BackColor" with a color name or #rrggbb colors the span's background.</summary>
        bool execCommand(string cmdID, bool showUI = false, object value = null);
    }
}
