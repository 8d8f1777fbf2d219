// Stand-in for DotNetBar (DevComponents): the ribbon form, ribbon, its panels and bars, built on
// plain Windows Forms controls; not the vendor's code.
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevComponents.DotNetBar.Rendering;

namespace DevComponents.DotNetBar
{
    // A control that shows items; the form looks through these for shortcuts.
    internal interface IItemHost
    {
        SubItemsCollection Items { get; }
    }

    /// <summary>
    /// A Form that clicks the visible, enabled ButtonItem whose Shortcuts hold the pressed keys.
    /// </summary>
    public class Office2007RibbonForm : Form
    {
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            BaseItem item = FindShortcut(Controls, keyData);
            if (item != null)
            {
                item.RaiseClick();
                return true;
            }
            return base.ProcessCmdKey(ref msg, keyData);
        }

        private static BaseItem FindShortcut(Control.ControlCollection controls, Keys keys)
        {
            foreach (Control control in controls)
            {
                if (control is Form)
                {
                    continue;
                }
                IItemHost host = control as IItemHost;
                BaseItem item = host != null ? FindShortcut(host.Items, keys) : null;
                if (item == null)
                {
                    item = FindShortcut(control.Controls, keys);
                }
                if (item != null)
                {
                    return item;
                }
            }
            return null;
        }

        private static BaseItem FindShortcut(IEnumerable<BaseItem> items, Keys keys)
        {
            foreach (BaseItem item in items)
            {
                if (!item.Visible || !item.Enabled)
                {
                    continue;
                }
                ButtonItem button = item as ButtonItem;
                if (button != null && button.Shortcuts.Contains(keys))
                {
                    return button;
                }
                BaseItem found = FindShortcut(item.SubItems, keys);
                if (found != null)
                {
                    return found;
                }
            }
            return null;
        }
    }

    /// <summary>
    /// Shows its RibbonTabItems as a row of tabs; clicking one shows that tab's panel only.
    /// </summary>
    public class RibbonControl : Panel, IItemHost
    {
        private readonly FlowLayoutPanel tabRow = new FlowLayoutPanel();
        private eOffice2007ColorScheme colorTable;

        public RibbonControl()
        {
            tabRow.Dock = DockStyle.Top;
            tabRow.Height = 28;
            tabRow.WrapContents = false;
            Controls.Add(tabRow);
            Items = new SubItemsCollection(AddTab);
            QuickToolbarItems = new SubItemsCollection(item => { });
            Office2007ColorTable = eOffice2007ColorScheme.Blue;
        }

        public SubItemsCollection Items { get; private set; }

        public SubItemsCollection QuickToolbarItems { get; private set; }

        // Each scheme has its own back colour.
        public eOffice2007ColorScheme Office2007ColorTable
        {
            get { return colorTable; }
            set
            {
                colorTable = value;
                switch (value)
                {
                    case eOffice2007ColorScheme.Black:
                        BackColor = Color.FromArgb(83, 83, 83);
                        break;
                    case eOffice2007ColorScheme.Silver:
                        BackColor = Color.FromArgb(208, 212, 221);
                        break;
                    case eOffice2007ColorScheme.VistaGlass:
                        BackColor = Color.FromArgb(226, 236, 247);
                        break;
                    default:
                        BackColor = Color.FromArgb(191, 219, 255);
                        break;
                }
                ForeColor = value == eOffice2007ColorScheme.Black ? Color.White : SystemColors.ControlText;
            }
        }

        public bool CaptionVisible { get; set; }

        public Font KeyTipsFont { get; set; }

        public eDotNetBarStyle Style { get; set; }

        public int TabGroupHeight { get; set; }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            // Docking goes from the last control to the first: panels fill what the tab row leaves.
            if (e.Control is RibbonPanel)
            {
                e.Control.BringToFront();
            }
        }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            RibbonTabItem first = null;
            foreach (BaseItem item in Items)
            {
                RibbonTabItem tab = item as RibbonTabItem;
                if (tab != null && tab.Checked)
                {
                    SelectTab(tab);
                    return;
                }
                if (first == null)
                {
                    first = tab;
                }
            }
            if (first != null)
            {
                SelectTab(first);
            }
        }

        private void AddTab(BaseItem item)
        {
            RibbonTabItem tab = item as RibbonTabItem;
            if (tab != null)
            {
                tabRow.Controls.Add(tab.View);
                tab.Activating += (sender, e) => SelectTab(tab);
            }
        }

        private void SelectTab(RibbonTabItem selected)
        {
            foreach (BaseItem item in Items)
            {
                RibbonTabItem tab = item as RibbonTabItem;
                if (tab != null)
                {
                    tab.Checked = tab == selected;
                    if (tab.Panel != null)
                    {
                        tab.Panel.Visible = tab == selected;
                    }
                }
            }
        }
    }

    public class RibbonPanel : Panel
    {
        public eDotNetBarStyle ColorSchemeStyle { get; set; }

        // Its bars stand left to right in the order of their X, docked or not: each is docked Left,
        // the leftmost last of all, since docking goes from the last control to the first.
        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            foreach (Control bar in Controls.OfType<RibbonBar>().OrderBy(b => b.Left).ToList())
            {
                bar.Dock = DockStyle.Left;
                bar.BringToFront();
            }
        }
    }

    /// <summary>
    /// A group of items on a ribbon panel, with its Text as a caption underneath.
    /// </summary>
    public class RibbonBar : Panel, IItemHost
    {
        private readonly FlowLayoutPanel itemPanel = new FlowLayoutPanel();
        private readonly Label caption = new Label();

        public RibbonBar()
        {
            BorderStyle = BorderStyle.FixedSingle;
            itemPanel.Dock = DockStyle.Fill;
            itemPanel.WrapContents = false;
            caption.Dock = DockStyle.Bottom;
            caption.Height = 15;
            caption.TextAlign = ContentAlignment.MiddleCenter;
            Controls.Add(itemPanel);
            Controls.Add(caption);
            Items = new SubItemsCollection(item =>
            {
                if (item.View != null)
                {
                    itemPanel.Controls.Add(item.View);
                }
            });
        }

        public SubItemsCollection Items { get; private set; }

        public bool AutoOverflowEnabled { get; set; }

        public eHorizontalItemsAlignment HorizontalItemAlignment { get; set; }

        public eVerticalItemsAlignment VerticalItemAlignment { get; set; }

        public int ItemSpacing { get; set; }

        public string LicenseKey { get; set; }

        public eDotNetBarStyle Style { get; set; }

        protected override void OnTextChanged(System.EventArgs e)
        {
            base.OnTextChanged(e);
            caption.Text = Text;
        }
    }

    public static class RibbonPredefinedColorSchemes
    {
        // Gives every RibbonControl in the control's tree the scheme.
        public static void ChangeOffice2007ColorTable(Control control, eOffice2007ColorScheme scheme)
        {
            RibbonControl ribbon = control as RibbonControl;
            if (ribbon != null)
            {
                ribbon.Office2007ColorTable = scheme;
            }
            foreach (Control child in control.Controls)
            {
                ChangeOffice2007ColorTable(child, scheme);
            }
        }
    }
}
