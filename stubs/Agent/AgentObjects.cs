// Stand-in for the Microsoft Agent control's objects (AgentObjects): not the vendor's code.
// A device stand-in: the character prints what it says and raises its bookmarks; nothing is drawn.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Text;
using System.Text.RegularExpressions;
using AxAgentObjects;
using SpeechLib;

namespace AgentObjects
{
    public class IAgentCtlCharacters
    {
        private readonly AxAgent owner;
        private readonly Dictionary<string, IAgentCtlCharacterEx> loaded =
            new Dictionary<string, IAgentCtlCharacterEx>(StringComparer.OrdinalIgnoreCase);

        internal IAgentCtlCharacters(AxAgent owner)
        {
            this.owner = owner;
        }

        // The .acs file is not read: the character has no animation data here.
        public void Load(string characterID, object loadKey = null)
        {
            Current = new IAgentCtlCharacterEx(owner, characterID);
            loaded[characterID] = Current;
        }

        // The character last loaded: its commands make the control's popup menu.
        internal IAgentCtlCharacterEx Current { get; private set; }

        public void Unload(string characterID)
        {
            IAgentCtlCharacterEx character;
            if (loaded.TryGetValue(characterID, out character))
            {
                character.StopAll();
                loaded.Remove(characterID);
                if (character == Current)
                {
                    Current = null;
                }
            }
        }

        public IAgentCtlCharacterEx Item(string characterID)
        {
            return loaded[characterID];
        }
    }

    public class IAgentCtlCharacterEx
    {
        private static readonly Regex Tag = new Regex(
            @"\\(?:Map=""(?<spoken>[^""]*)""=""[^""]*""|Mrk=(?<mark>\d+)|[A-Za-z]+(?:=[^\\]*)?)\\",
            RegexOptions.IgnoreCase);

        private readonly AxAgent owner;
        private readonly SpeechQueue queue;

        internal IAgentCtlCharacterEx(AxAgent owner, string name)
        {
            this.owner = owner;
            Name = name;
            queue = new SpeechQueue(owner.UiContext);
        }

        internal string Name { get; }

        public IAgentCtlBalloonEx Balloon { get; } = new IAgentCtlBalloonEx();
        public IAgentCtlCommandsEx Commands { get; } = new IAgentCtlCommandsEx();
        /// <summary>
        /// Fixed at 128 whatever is loaded; the real control reports the size of the loaded
        /// character's frames.
        /// </summary>
        public short Height { get; } = 128;
        public short Width { get; } = 128;
        public int LanguageID { get; set; } = 0x409;
        /// <summary>
        /// Speed and Pitch are fixed here; the real control reports the character's speech output
        /// settings.
        /// </summary>
        public int Speed { get; } = 150;
        public int Pitch { get; } = 100;

        /// <summary>
        /// The fast argument is ignored and nothing is returned; the real Show and Hide play or
        /// skip an animation and return a Request object.
        /// </summary>
        public void Show(object fast = null)
        {
            owner.Visible = true;
            owner.BringToFront();
        }

        public void Hide(object fast = null)
        {
            owner.Visible = false;
        }

        // Prints the text without its tags, then raises Bookmark for each \mrk=N\ after the words before it.
        public void Speak(object text, object url = null)
        {
            // The url argument is ignored; the real control plays that sound file in place of
            // synthesized speech.
            string source = Convert.ToString(text);
            var shown = new StringBuilder();
            var steps = new List<KeyValuePair<int, Action>>();
            int last = 0;
            int words = 0;
            foreach (Match m in Tag.Matches(source))
            {
                string part = source.Substring(last, m.Index - last);
                if (m.Groups["spoken"].Success)
                {
                    part += m.Groups["spoken"].Value;
                }
                shown.Append(part);
                words += CountWords(part);
                last = m.Index + m.Length;
                if (m.Groups["mark"].Success)
                {
                    int id = int.Parse(m.Groups["mark"].Value);
                    steps.Add(new KeyValuePair<int, Action>(words, () => owner.RaiseBookmark(id)));
                    words = 0;
                }
            }
            string rest = source.Substring(last);
            shown.Append(rest);
            steps.Add(new KeyValuePair<int, Action>(words + CountWords(rest), null));
            queue.Add(Regex.Replace(shown.ToString(), @"\s+", " ").Trim(), steps);
        }

        public void Think(string text)
        {
            // Printed to the console; the real Think shows the text in a thought balloon.
            Console.WriteLine(text);
        }

        // No speech recognition here.
        public bool Listen(bool listenOn)
        {
            return false;
        }

        public void StopAll(object types = null)
        {
            // The types argument is ignored, so every queued speech is dropped whatever kinds are
            // named.
            queue.Clear();
        }

        private static int CountWords(string s)
        {
            return s.Split((char[])null, StringSplitOptions.RemoveEmptyEntries).Length;
        }
    }

    public class IAgentCtlBalloonEx
    {
        public string FontName { get; set; } = "Arial";
        public int FontSize { get; set; } = 10;
    }

    public class IAgentCtlCommandsEx : IEnumerable
    {
        private readonly List<IAgentCtlCommandEx> items = new List<IAgentCtlCommandEx>();

        public string Caption { get; set; } = "";
        public bool Visible { get; set; }
        public string Voice { get; set; } = "";

        public IAgentCtlCommandEx this[string name]
        {
            get { return Command(name); }
        }

        // Arguments left out arrive as System.Reflection.Missing.Value.
        public IAgentCtlCommandEx Add(string name, object caption = null, object voice = null,
            object enabled = null, object visible = null)
        {
            var command = new IAgentCtlCommandEx(name)
            {
                Caption = caption as string ?? "",
                Voice = voice as string ?? "",
                Enabled = enabled is bool ? (bool)enabled : true,
                Visible = visible is bool ? (bool)visible : true
            };
            items.Add(command);
            return command;
        }

        public IAgentCtlCommandEx Command(string name)
        {
            IAgentCtlCommandEx found = items.Find(c => string.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase));
            if (found == null)
            {
                throw new ArgumentException("No command named " + name);
            }
            return found;
        }

        public IEnumerator GetEnumerator()
        {
            return items.GetEnumerator();
        }
    }

    public class IAgentCtlCommandEx
    {
        internal IAgentCtlCommandEx(string name)
        {
            Name = name;
        }

        internal string Name { get; }

        public string Caption { get; set; }
        public string Voice { get; set; }
        public bool Enabled { get; set; }
        public bool Visible { get; set; }
        public string ConfidenceText { get; set; } = "";
        public int Confidence { get; set; }
        public string VoiceCaption { get; set; } = "";
    }

    public class IAgentCtlSpeechInput
    {
        public bool Enabled
        {
            // Always false here; the real property reports whether speech input is turned on in
            // the user's settings.
            get { return false; }
        }
    }

    // What the Command event's userInput holds; the program reads it late-bound.
    public class IAgentCtlUserInput
    {
        internal IAgentCtlUserInput(string name, string voice)
        {
            Name = name;
            Voice = voice;
        }

        public string Name { get; }
        public string Voice { get; }
    }
}
