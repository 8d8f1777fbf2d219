// Stand-in for the Microsoft Agent ActiveX wrapper (AxAgentObjects): not the vendor's code.
// A plain Control (Mono has no ActiveX). Double-click raises DblClick; the right-click menu lists
// the character's visible commands and raises Command, as the character's popup menu does.
using System;
using System.ComponentModel;
using System.Threading;
using System.Windows.Forms;
using AgentObjects;

namespace AxAgentObjects
{
    public delegate void _AgentEvents_BookmarkEventHandler(object sender, _AgentEvents_BookmarkEvent e);
    public delegate void _AgentEvents_CommandEventHandler(object sender, _AgentEvents_CommandEvent e);
    public delegate void _AgentEvents_DblClickEventHandler(object sender, _AgentEvents_DblClickEvent e);

    public class _AgentEvents_BookmarkEvent
    {
        public int bookmarkID;

        public _AgentEvents_BookmarkEvent(int bookmarkID)
        {
            this.bookmarkID = bookmarkID;
        }
    }

    public class _AgentEvents_CommandEvent
    {
        public object userInput;

        public _AgentEvents_CommandEvent(object userInput)
        {
            this.userInput = userInput;
        }
    }

    public class _AgentEvents_DblClickEvent
    {
        public string charID;

        public _AgentEvents_DblClickEvent(string charID)
        {
            this.charID = charID;
        }
    }

    public class AxAgent : Control, ISupportInitialize
    {
        public AxAgent()
        {
            UiContext = SynchronizationContext.Current ?? new WindowsFormsSynchronizationContext();
            Characters = new IAgentCtlCharacters(this);
        }

        public event _AgentEvents_BookmarkEventHandler Bookmark;
        public event _AgentEvents_CommandEventHandler Command;
        public event _AgentEvents_DblClickEventHandler DblClick;

        internal SynchronizationContext UiContext { get; }

        // Kept so the designer code stays as it is; Nothing is accepted.
        public AxHost.State OcxState { get; set; }

        /// <summary>
        /// A plain flag here; setting it connects or disconnects nothing.
        /// </summary>
        public bool Connected { get; set; }
        public IAgentCtlCharacters Characters { get; }
        public IAgentCtlSpeechInput SpeechInput { get; } = new IAgentCtlSpeechInput();

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        internal void RaiseBookmark(int id)
        {
            Bookmark?.Invoke(this, new _AgentEvents_BookmarkEvent(id));
        }

        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            DblClick?.Invoke(this, new _AgentEvents_DblClickEvent(Characters.Current?.Name));
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            IAgentCtlCharacterEx character = Characters.Current;
            if (e.Button != MouseButtons.Right || character == null)
            {
                return;
            }
            var menu = new ContextMenuStrip();
            foreach (IAgentCtlCommandEx command in character.Commands)
            {
                if (!command.Visible || command.Caption.Length == 0)
                {
                    continue;
                }
                string name = command.Name;
                ToolStripItem item = menu.Items.Add(command.Caption, null,
                    (s, a) => Command?.Invoke(this, new _AgentEvents_CommandEvent(new IAgentCtlUserInput(name, ""))));
                item.Enabled = command.Enabled;
            }
            // Only the character's commands are listed; the real popup menu also holds the
            // server's own entries, such as the one that hides the character.
            menu.Show(this, e.Location);
        }
    }
}
