// Stand-in for DotNetBar (DevComponents): the navigation pane, toolbar, dock sites, manager and
// the style objects the designer fills in, on plain Windows Forms controls; not the vendor's code.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>
    /// Shows one NavigationPanePanel at a time, with a button per item at the bottom; clicking an
    /// item's button shows the panel whose ParentItem it is.
    /// </summary>
    public class NavigationPane : Panel, IItemHost
    {
        private readonly Panel buttonArea = new Panel();
        private NavigationPanePanel selected;

        public NavigationPane()
        {
            TitlePanel = new PanelEx();
            TitlePanel.Dock = DockStyle.Top;
            TitlePanel.Height = 24;
            buttonArea.Dock = DockStyle.Bottom;
            Controls.Add(TitlePanel);
            Controls.Add(buttonArea);
            Items = new SubItemsCollection(AddButton);
        }

        // Raised once, when the pane is first created on screen.
        public event EventHandler Load;

        public SubItemsCollection Items { get; private set; }

        public PanelEx TitlePanel { get; private set; }

        // The shown panel: at first the one whose item is Checked, else the first item's.
        public NavigationPanePanel SelectedPanel
        {
            get
            {
                if (selected == null)
                {
                    SelectInitial();
                }
                return selected;
            }
        }

        public int NavigationBarHeight
        {
            get { return buttonArea.Height; }
            set { buttonArea.Height = value; }
        }

        public bool ConfigureAddRemoveVisible { get; set; }

        public bool ConfigureItemVisible { get; set; }

        public bool ConfigureNavOptionsVisible { get; set; }

        public bool ConfigureShowHideVisible { get; set; }

        public int ItemPaddingBottom { get; set; }

        public int ItemPaddingTop { get; set; }

        public eDotNetBarStyle Style { get; set; }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            // Docking goes from the last control to the first: panels fill what is left.
            if (e.Control is NavigationPanePanel)
            {
                e.Control.BringToFront();
            }
        }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            if (selected == null)
            {
                SelectInitial();
            }
            if (Load != null)
            {
                Load(this, EventArgs.Empty);
            }
        }

        private void AddButton(BaseItem item)
        {
            if (item.View == null)
            {
                return;
            }
            item.View.Dock = DockStyle.Top;
            buttonArea.Controls.Add(item.View);
            item.View.BringToFront();
            item.Activating += (sender, e) =>
            {
                NavigationPanePanel panel = FindPanel(item);
                if (panel != null)
                {
                    ShowPanel(panel);
                }
            };
        }

        private NavigationPanePanel FindPanel(BaseItem item)
        {
            foreach (Control control in Controls)
            {
                NavigationPanePanel panel = control as NavigationPanePanel;
                if (panel != null && panel.ParentItem == item)
                {
                    return panel;
                }
            }
            return null;
        }

        private void SelectInitial()
        {
            NavigationPanePanel first = null;
            foreach (BaseItem item in Items)
            {
                NavigationPanePanel panel = FindPanel(item);
                ButtonItem button = item as ButtonItem;
                if (panel != null && button != null && button.Checked)
                {
                    ShowPanel(panel);
                    return;
                }
                if (first == null)
                {
                    first = panel;
                }
            }
            if (first != null)
            {
                ShowPanel(first);
            }
        }

        private void ShowPanel(NavigationPanePanel panel)
        {
            selected = panel;
            foreach (Control control in Controls)
            {
                if (control is NavigationPanePanel)
                {
                    control.Visible = control == panel;
                }
            }
            foreach (BaseItem item in Items)
            {
                ButtonItem button = item as ButtonItem;
                if (button != null)
                {
                    button.Checked = button == panel.ParentItem;
                }
            }
            TitlePanel.Text = panel.ParentItem.Text;
        }
    }

    public class NavigationPanePanel : Panel
    {
        public NavigationPanePanel()
        {
            Style = new ElementStyle();
        }

        // The item whose button shows this panel.
        public ButtonItem ParentItem { get; set; }

        public eDotNetBarStyle ColorSchemeStyle { get; set; }

        public ElementStyle Style { get; private set; }
    }

    // The title strip of a NavigationPane: shows its Text.
    public class PanelEx : Label
    {
        public PanelEx()
        {
            TextAlign = ContentAlignment.MiddleLeft;
            Style = new ElementStyle();
        }

        public eDotNetBarStyle ColorSchemeStyle { get; set; }

        public ElementStyle Style { get; private set; }
    }

    // Drawing settings; kept only.
    public class ElementStyle
    {
        public ElementStyle()
        {
            BackColor1 = new ColorEx();
            BackColor2 = new ColorEx();
            BorderColor = new ColorEx();
            ForeColor = new ColorEx();
        }

        public StringAlignment Alignment { get; set; }

        public ColorEx BackColor1 { get; private set; }

        public ColorEx BackColor2 { get; private set; }

        public eBackgroundImagePosition BackgroundImagePosition { get; set; }

        public eBorderType Border { get; set; }

        public ColorEx BorderColor { get; private set; }

        public eBorderSide BorderSide { get; set; }

        public string Class { get; set; }

        public ColorEx ForeColor { get; private set; }

        public int GradientAngle { get; set; }

        public int MarginLeft { get; set; }
    }

    public class ColorEx
    {
        public eColorSchemePart ColorSchemePart { get; set; }
    }

    /// <summary>
    /// A toolbar of the size the designer gives it: its items in a row, wrapping when the row is
    /// full; its buttons are 20 px high, in a font that fits, so two rows fill a panel's 40 px bar.
    /// </summary>
    public class Bar : FlowLayoutPanel, ISupportInitialize, IItemHost
    {
        public Bar()
        {
            Items = new SubItemsCollection(item =>
            {
                if (item.View is ItemButton)
                {
                    item.View.MaximumSize = new Size(0, 20);
                    item.View.Margin = new Padding(1, 0, 1, 0);
                    item.View.Font = new Font(item.View.Font.FontFamily, 7f);
                }
                if (item.View != null)
                {
                    Controls.Add(item.View);
                }
            });
        }

        public SubItemsCollection Items { get; private set; }

        public eDockSide DockSide { get; set; }

        public bool Stretch { get; set; }

        public eDotNetBarStyle Style { get; set; }

        public bool ThemeAware { get; set; }

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
        }
    }

    public class DockSite : Control
    {
    }

    // Keeps the designer's settings; the form itself dispatches the shortcuts.
    public class DotNetBarManager : Component
    {
        public DotNetBarManager(IContainer container)
        {
            container.Add(this);
            AutoDispatchShortcuts = new ShortcutsCollection();
        }

        public ShortcutsCollection AutoDispatchShortcuts { get; private set; }

        public DockSite BottomDockSite { get; set; }

        public DockSite LeftDockSite { get; set; }

        public DockSite RightDockSite { get; set; }

        public DockSite TopDockSite { get; set; }

        public DockSite ToolbarBottomDockSite { get; set; }

        public DockSite ToolbarLeftDockSite { get; set; }

        public DockSite ToolbarRightDockSite { get; set; }

        public DockSite ToolbarTopDockSite { get; set; }

        public string DefinitionName { get; set; }

        public string LicenseKey { get; set; }

        public Form ParentForm { get; set; }

        public eDotNetBarStyle Style { get; set; }
    }
}
