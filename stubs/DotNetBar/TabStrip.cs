// Stand-in for DotNetBar (DevComponents): the tab strip that keeps one tab per MDI child of its
// form, on plain Windows Forms controls; not the vendor's code.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class TabItem : Component
    {
        internal readonly ItemButton Button = new ItemButton();

        public TabItem(IContainer container)
        {
            container.Add(this);
        }

        internal TabItem()
        {
        }

        public string Name { get; set; }

        public string Text
        {
            get { return Button.Text; }
            set { Button.Text = value; }
        }

        /// <summary>
        /// The MDI child this tab stands for.
        /// </summary>
        public Control AttachedControl { get; internal set; }
    }

    public delegate void TabStrip_TabChangingEventHandler(object sender, TabStripTabChangingEventArgs e);

    public class TabStripTabChangingEventArgs : EventArgs
    {
        internal TabStripTabChangingEventArgs(TabItem newTab)
        {
            NewTab = newTab;
        }

        public TabItem NewTab { get; private set; }
    }

    /// <summary>
    /// With MdiTabbedDocuments, shows one tab per MDI child of its form (Text = the child's Text):
    /// clicking a tab activates that child, activating a child selects its tab.
    /// </summary>
    public class TabStrip : FlowLayoutPanel
    {
        private readonly List<TabItem> tabs = new List<TabItem>();
        private TabItem selectedTab;
        private bool mdiTabbedDocuments;
        private Form form;

        public TabStrip()
        {
            WrapContents = false;
        }

        // Raised with the tab about to be selected, before it is.
        public event TabStrip_TabChangingEventHandler SelectedTabChanging;

        public bool MdiTabbedDocuments
        {
            get { return mdiTabbedDocuments; }
            set
            {
                mdiTabbedDocuments = value;
                AttachToForm();
            }
        }

        /// <summary>
        /// The tabs, in order; each MDI child's tab has the child as AttachedControl.
        /// </summary>
        public ReadOnlyCollection<TabItem> Tabs
        {
            get { return tabs.AsReadOnly(); }
        }

        // Setting selects the tab and activates its child.
        public TabItem SelectedTab
        {
            get { return selectedTab; }
            set
            {
                ChangeTab(value);
                Form child = value == null ? null : value.AttachedControl as Form;
                if (child != null)
                {
                    child.Activate();
                }
            }
        }

        public Font SelectedTabFont { get; set; }

        public ImageList ImageList { get; set; }

        public bool AutoSelectAttachedControl { get; set; }

        public bool CanReorderTabs { get; set; }

        public bool CloseButtonOnTabsVisible { get; set; }

        public bool CloseButtonVisible { get; set; }

        public eTabStripStyle Style { get; set; }

        public eTabStripAlignment TabAlignment { get; set; }

        public eTabLayoutType TabLayoutType { get; set; }

        protected override void OnParentChanged(EventArgs e)
        {
            base.OnParentChanged(e);
            AttachToForm();
        }

        // Follows the form's MDI client (made when IsMdiContainer is set) and its children.
        private void AttachToForm()
        {
            if (!mdiTabbedDocuments || form != null || FindForm() == null)
            {
                return;
            }
            form = FindForm();
            form.ControlAdded += (sender, e) => AttachToClient(e.Control as MdiClient);
            form.MdiChildActivate += (sender, e) => SelectActiveChild();
            foreach (Control control in form.Controls)
            {
                AttachToClient(control as MdiClient);
            }
        }

        private void AttachToClient(MdiClient client)
        {
            if (client == null)
            {
                return;
            }
            client.ControlAdded += (sender, e) => AddTab(e.Control as Form);
            client.ControlRemoved += (sender, e) => RemoveTab(e.Control);
            foreach (Control child in client.Controls)
            {
                AddTab(child as Form);
            }
        }

        private void SelectActiveChild()
        {
            if (form.ActiveMdiChild != null)
            {
                ChangeTab(AddTab(form.ActiveMdiChild));
            }
        }

        private TabItem FindTab(Control child)
        {
            return tabs.Find(tab => tab.AttachedControl == child);
        }

        private TabItem AddTab(Form child)
        {
            if (child == null || FindTab(child) != null)
            {
                return FindTab(child);
            }
            TabItem tab = new TabItem();
            tab.Text = child.Text;
            tab.AttachedControl = child;
            child.TextChanged += (sender, e) => tab.Text = child.Text;
            child.FormClosed += (sender, e) => RemoveTab(child);
            tab.Button.Click += (sender, e) =>
            {
                SelectedTab = tab;
                OnClick(EventArgs.Empty);
            };
            tabs.Add(tab);
            Controls.Add(tab.Button);
            return tab;
        }

        private void RemoveTab(Control child)
        {
            TabItem tab = FindTab(child);
            if (tab != null)
            {
                tabs.Remove(tab);
                Controls.Remove(tab.Button);
                tab.Button.Dispose();
                if (tab == selectedTab)
                {
                    // The child activated in its place may come without MdiChildActivate.
                    selectedTab = null;
                    if (IsHandleCreated)
                    {
                        BeginInvoke((MethodInvoker)SelectActiveChild);
                    }
                }
            }
        }

        private void ChangeTab(TabItem tab)
        {
            if (tab == selectedTab)
            {
                return;
            }
            if (SelectedTabChanging != null)
            {
                SelectedTabChanging(this, new TabStripTabChangingEventArgs(tab));
            }
            if (selectedTab != null)
            {
                selectedTab.Button.ShowChecked(false, null);
            }
            selectedTab = tab;
            if (tab != null)
            {
                tab.Button.ShowChecked(true, SelectedTabFont);
            }
        }
    }
}
