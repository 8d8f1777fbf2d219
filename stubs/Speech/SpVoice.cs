// Stand-in for SAPI 5 automation (SpeechLib): not the vendor's code.
// A device stand-in: SpVoice prints what it says and raises Bookmark and EndStream on the UI thread,
// in order, after a delay that grows with the words.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using System.Windows.Forms;

namespace SpeechLib
{
    public enum SpeechAudioFormatType
    {
        SAFT8kHz8BitMono = 4,
        SAFT8kHz8BitStereo,
        SAFT8kHz16BitMono,
        SAFT8kHz16BitStereo,
        SAFT11kHz8BitMono,
        SAFT11kHz8BitStereo,
        SAFT11kHz16BitMono,
        SAFT11kHz16BitStereo,
        SAFT12kHz8BitMono,
        SAFT12kHz8BitStereo,
        SAFT12kHz16BitMono,
        SAFT12kHz16BitStereo,
        SAFT16kHz8BitMono,
        SAFT16kHz8BitStereo,
        SAFT16kHz16BitMono,
        SAFT16kHz16BitStereo,
        SAFT22kHz8BitMono,
        SAFT22kHz8BitStereo,
        SAFT22kHz16BitMono,
        SAFT22kHz16BitStereo,
        SAFT24kHz8BitMono,
        SAFT24kHz8BitStereo,
        SAFT24kHz16BitMono,
        SAFT24kHz16BitStereo,
        SAFT32kHz8BitMono,
        SAFT32kHz8BitStereo,
        SAFT32kHz16BitMono,
        SAFT32kHz16BitStereo,
        SAFT44kHz8BitMono,
        SAFT44kHz8BitStereo,
        SAFT44kHz16BitMono,
        SAFT44kHz16BitStereo,
        SAFT48kHz8BitMono,
        SAFT48kHz8BitStereo,
        SAFT48kHz16BitMono,
        SAFT48kHz16BitStereo
    }

    [Flags]
    public enum SpeechVoiceSpeakFlags
    {
        SVSFDefault = 0,
        SVSFlagsAsync = 1,
        SVSFPurgeBeforeSpeak = 2,
        SVSFIsFilename = 4,
        SVSFIsXML = 8,
        SVSFIsNotXML = 16
    }

    public delegate void _ISpeechVoiceEvents_BookmarkEventHandler(int StreamNumber, object StreamPosition, string Bookmark, int BookmarkId);
    public delegate void _ISpeechVoiceEvents_EndStreamEventHandler(int StreamNumber, object StreamPosition);

    public class SpObjectToken
    {
        private readonly string description;

        internal SpObjectToken(string description)
        {
            this.description = description;
        }

        public string GetDescription(int Locale = 0)
        {
            return description;
        }
    }

    public class ISpeechObjectTokens : IEnumerable
    {
        private readonly SpObjectToken[] tokens;

        internal ISpeechObjectTokens(SpObjectToken[] tokens)
        {
            this.tokens = tokens;
        }

        public int Count
        {
            get { return tokens.Length; }
        }

        public SpObjectToken Item(int Index)
        {
            return tokens[Index];
        }

        public IEnumerator GetEnumerator()
        {
            return tokens.GetEnumerator();
        }
    }

    public class SpVoice
    {
        // The first word of a description matters to the program: "ATT" voices end sentences by EndStream.
        private static readonly SpObjectToken[] Voices =
        {
            new SpObjectToken("Microsoft Sam"),
            new SpObjectToken("Microsoft Mary"),
            new SpObjectToken("ATT Crystal")
        };

        private static readonly Regex Tag = new Regex(
            @"<\s*bookmark\s+mark\s*=\s*(?:""(?<mark>[^""]*)""|'(?<mark>[^']*)')\s*/?>|<[^>]*>",
            RegexOptions.IgnoreCase);

        private readonly SpFileStream speakers = new SpFileStream();
        private SpFileStream output;
        private readonly SpeechQueue queue;
        private readonly int uiThread;
        private int streams;

        public SpVoice()
        {
            queue = new SpeechQueue(SynchronizationContext.Current ?? new WindowsFormsSynchronizationContext());
            uiThread = Thread.CurrentThread.ManagedThreadId;
            Voice = Voices[0];
        }

        public event _ISpeechVoiceEvents_BookmarkEventHandler Bookmark;
        public event _ISpeechVoiceEvents_EndStreamEventHandler EndStream;

        public int Rate { get; set; }
        public SpObjectToken Voice { get; set; }

        /// <summary>
        /// The speakers unless a file is set: Speak then writes to the file instead of saying the
        /// text, and raises no event. Setting null (or the speakers) goes back to the speakers.
        /// </summary>
        public SpFileStream AudioOutputStream
        {
            get { return output ?? speakers; }
            set { output = value == speakers ? null : value; }
        }

        public bool AllowAudioOutputFormatChangesOnNextSet { get; set; } = true;

        public ISpeechObjectTokens GetVoices(string RequiredAttributes = "", string OptionalAttributes = "")
        {
            return new ISpeechObjectTokens(Voices);
        }

        // Returns the stream number. Text with nothing to say and no bookmark raises no event.
        public int Speak(string Text, SpeechVoiceSpeakFlags Flags = SpeechVoiceSpeakFlags.SVSFDefault)
        {
            int stream = Interlocked.Increment(ref streams);
            if ((Flags & SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak) != 0)
            {
                queue.Clear();
            }
            bool xml = (Flags & SpeechVoiceSpeakFlags.SVSFIsXML) != 0;
            string source = Text ?? "";
            var shown = new StringBuilder();
            var steps = new List<KeyValuePair<int, Action>>();
            int last = 0;
            int words = 0;
            if (xml)
            {
                foreach (Match m in Tag.Matches(source))
                {
                    string part = WebUtility.HtmlDecode(source.Substring(last, m.Index - last));
                    shown.Append(part);
                    words += CountWords(part);
                    last = m.Index + m.Length;
                    if (m.Groups["mark"].Success)
                    {
                        string mark = m.Groups["mark"].Value;
                        int id;
                        int.TryParse(mark, out id);
                        int position = shown.Length;
                        steps.Add(new KeyValuePair<int, Action>(words, () => Bookmark?.Invoke(stream, position, mark, id)));
                        words = 0;
                    }
                }
            }
            string rest = source.Substring(last);
            rest = xml ? WebUtility.HtmlDecode(rest) : rest;
            shown.Append(rest);
            words += CountWords(rest);
            string said = Regex.Replace(shown.ToString(), @"\s+", " ").Trim();
            if (output != null)
            {
                output.WriteWords(CountWords(said));
                return stream;
            }
            if (said.Length == 0 && steps.Count == 0)
            {
                return stream;
            }
            int end = shown.Length;
            steps.Add(new KeyValuePair<int, Action>(words, () => EndStream?.Invoke(stream, end)));
            if ((Flags & SpeechVoiceSpeakFlags.SVSFlagsAsync) != 0)
            {
                queue.Add(said, steps);
            }
            else
            {
                queue.RunNow(said, steps, Thread.CurrentThread.ManagedThreadId == uiThread);
            }
            return stream;
        }

        private static int CountWords(string s)
        {
            return s.Split((char[])null, StringSplitOptions.RemoveEmptyEntries).Length;
        }
    }
}
