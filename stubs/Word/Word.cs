// Stand-in for Microsoft Word's automation object (ProgId "Word.Application"), only for AutoSummarize:
// not the vendor's code. Made by VB's CreateObject("Word.Application") and called late-bound.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;

namespace Word
{
    [ProgId("Word.Application")]
    public class Application
    {
        public Documents Documents { get; } = new Documents();
        public bool Visible { get; set; }

        public void Quit(object SaveChanges = null, object OriginalFormat = null, object RouteDocument = null)
        {
        }
    }

    public class Documents
    {
        private readonly List<Document> open = new List<Document>();

        public Document Add(object Template = null, object NewTemplate = null, object DocumentType = null, object Visible = null)
        {
            var document = new Document(this);
            open.Add(document);
            return document;
        }

        internal void Remove(Document document)
        {
            open.Remove(document);
        }
    }

    public class Range
    {
        public string Text { get; set; } = "";
    }

    public class Document
    {
        private readonly Documents owner;

        internal Document(Documents owner)
        {
            this.owner = owner;
        }

        public Range Content { get; } = new Range();

        // The whole document's text, whatever the bounds.
        public Range Range(object Start = null, object End = null)
        {
            return Content;
        }

        // Makes a new document (whatever the Mode) holding Length percent of the sentences (at least one),
        // those with the highest average frequency of their words (3 letters or more, lower-cased,
        // counted over the whole text), in their original order. Returns that document.
        public Document AutoSummarize(object Length = null, object Mode = null, object UpdateProperties = null)
        {
            int percent = Length == null ? 25 : Convert.ToInt32(Length);
            string[] sentences = Regex.Split(Content.Text, @"(?<=[.!?])\s+|[\r\n]+")
                .Select(s => s.Trim()).Where(s => s.Length > 0).ToArray();
            var frequency = new Dictionary<string, int>();
            foreach (string word in Words(Content.Text))
            {
                int n;
                frequency.TryGetValue(word, out n);
                frequency[word] = n + 1;
            }
            int keep = Math.Min(sentences.Length, Math.Max(1, (int)Math.Round(sentences.Length * percent / 100.0)));
            var chosen = Enumerable.Range(0, sentences.Length)
                .OrderByDescending(i => Score(sentences[i], frequency))
                .Take(keep)
                .OrderBy(i => i);
            Document summary = owner.Add();
            summary.Content.Text = string.Join(" ", chosen.Select(i => sentences[i]));
            return summary;
        }

        public void Close(object SaveChanges = null, object OriginalFormat = null, object RouteDocument = null)
        {
            owner.Remove(this);
        }

        private static double Score(string sentence, Dictionary<string, int> frequency)
        {
            string[] words = Words(sentence).ToArray();
            return words.Length == 0 ? 0 : words.Sum(w => frequency[w]) / (double)words.Length;
        }

        private static IEnumerable<string> Words(string text)
        {
            return Regex.Matches(text, @"\p{L}+").Cast<Match>()
                .Select(m => m.Value.ToLowerInvariant()).Where(w => w.Length >= 3);
        }
    }
}
