// Stand-in for DotNetBar (DevComponents): the ribbon items frmMain uses, each shown by a plain
// Windows Forms control inside the bar or container that holds it; not the vendor's code.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>
    /// Base of every item: a component shown by one control (none for some items).
    /// </summary>
    public class BaseItem : Component
    {
        private string text = "";
        private bool visible = true;
        private bool enabled = true;

        public BaseItem()
        {
            SubItems = new SubItemsCollection(OnSubItemAdded);
        }

        public event EventHandler Click;

        // Raised before Click by the bar that shows the item, to select its tab or panel.
        internal event EventHandler Activating;

        internal Control View { get; set; }

        public string Name { get; set; }

        public object Tag { get; set; }

        public bool CanCustomize { get; set; }

        public SubItemsCollection SubItems { get; private set; }

        public virtual string Text
        {
            get { return text; }
            set
            {
                text = value ?? "";
                if (View != null)
                {
                    View.Text = text;
                }
            }
        }

        public bool Visible
        {
            get { return visible; }
            set
            {
                visible = value;
                if (View != null)
                {
                    View.Visible = value;
                }
            }
        }

        public bool Enabled
        {
            get { return enabled; }
            set
            {
                enabled = value;
                if (View != null)
                {
                    View.Enabled = value;
                }
            }
        }

        internal void RaiseClick()
        {
            if (Activating != null)
            {
                Activating(this, EventArgs.Empty);
            }
            if (Click != null)
            {
                Click(this, EventArgs.Empty);
            }
        }

        /// <summary>
        /// Empty here, so items added to a ButtonItem or another plain item stay in SubItems but
        /// never appear on screen, whereas DotNetBar's ButtonItem shows its sub-items as a popup
        /// menu when it is expanded.
        /// </summary>
        internal virtual void OnSubItemAdded(BaseItem item)
        {
        }
    }

    /// <summary>
    /// The items of a bar or container; each one added is shown by its owner.
    /// </summary>
    public class SubItemsCollection : IEnumerable<BaseItem>
    {
        private readonly List<BaseItem> items = new List<BaseItem>();
        private readonly Action<BaseItem> added;

        internal SubItemsCollection(Action<BaseItem> added)
        {
            this.added = added;
        }

        public void AddRange(BaseItem[] newItems)
        {
            foreach (BaseItem item in newItems)
            {
                items.Add(item);
                added(item);
            }
        }

        public IEnumerator<BaseItem> GetEnumerator()
        {
            return items.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return items.GetEnumerator();
        }
    }

    public class ShortcutsCollection
    {
        private readonly List<eShortcut> shortcuts = new List<eShortcut>();

        internal ShortcutsCollection()
        {
        }

        public void Add(eShortcut shortcut)
        {
            shortcuts.Add(shortcut);
        }

        internal bool Contains(Keys keys)
        {
            return shortcuts.Contains((eShortcut)(int)keys);
        }
    }

    // A button that does not take the focus, so clicking it leaves the focus where the user was.
    internal class ItemButton : Button
    {
        public ItemButton()
        {
            SetStyle(ControlStyles.Selectable, false);
            AutoSize = true;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            Margin = new Padding(1);
        }

        // A checked button looks pressed: flat, highlighted and bold.
        internal void ShowChecked(bool isChecked, Font checkedFont)
        {
            FlatStyle = isChecked ? FlatStyle.Flat : FlatStyle.Standard;
            BackColor = isChecked ? Color.FromArgb(255, 214, 150) : Color.Empty;
            ForeColor = isChecked ? Color.Black : Color.Empty;
            Font = isChecked ? (checkedFont ?? new Font(Font, FontStyle.Bold)) : null;
        }
    }

    public class ButtonItem : BaseItem
    {
        private readonly ItemButton button = new ItemButton();
        private bool isChecked;

        public ButtonItem()
        {
            View = button;
            button.Click += (sender, e) => RaiseClick();
            Shortcuts = new ShortcutsCollection();
        }

        public bool Checked
        {
            get { return isChecked; }
            set
            {
                isChecked = value;
                button.ShowChecked(value, null);
            }
        }

        // Pressing one of these on the form clicks the item (see Office2007RibbonForm).
        public ShortcutsCollection Shortcuts { get; private set; }

        public bool AutoExpandOnClick { get; set; }

        /// <summary>
        /// BeginGroup is kept only, so no separator is drawn in front of the item, unlike
        /// DotNetBar, which draws a group separator before an item that begins a group.
        /// </summary>
        public bool BeginGroup { get; set; }

        /// <summary>
        /// ButtonStyle and the color, image, icon and image layout settings that follow are kept
        /// only. The stub's button only ever shows its Text, while DotNetBar's ButtonItem draws its
        /// Image next to or above the text, as ButtonStyle and ImagePosition direct.
        /// </summary>
        public eButtonStyle ButtonStyle { get; set; }

        public eButtonColor ColorTable { get; set; }

        public Image DisabledImage { get; set; }

        public eHotTrackingStyle HotTrackingStyle { get; set; }

        public Image HoverImage { get; set; }

        public Icon Icon { get; set; }

        public Image Image { get; set; }

        public Size ImageFixedSize { get; set; }

        public int ImagePaddingHorizontal { get; set; }

        public int ImagePaddingVertical { get; set; }

        public eImagePosition ImagePosition { get; set; }

        public string OptionGroup { get; set; }

        public Image PressedImage { get; set; }

        public bool RibbonWordWrap { get; set; }

        public bool ShowSubItems { get; set; }

        public int SubItemsExpandWidth { get; set; }

        public bool ThemeAware { get; set; }
    }

    public class Office2007StartButton : ButtonItem
    {
    }

    /// <summary>
    /// A ribbon tab; the RibbonControl that holds it shows its Panel when it is clicked.
    /// </summary>
    public class RibbonTabItem : ButtonItem
    {
        public RibbonPanel Panel { get; set; }
    }

    public delegate void CheckBoxChangeEventHandler(object sender, CheckBoxChangeEventArgs e);

    public class CheckBoxChangeEventArgs : EventArgs
    {
        internal CheckBoxChangeEventArgs()
        {
        }
    }

    public class CheckBoxItem : BaseItem
    {
        private readonly CheckBox box = new CheckBox();

        public CheckBoxItem()
        {
            box.AutoSize = true;
            box.Margin = new Padding(2);
            View = box;
            box.CheckedChanged += (sender, e) =>
            {
                if (CheckedChanged != null)
                {
                    CheckedChanged(this, new CheckBoxChangeEventArgs());
                }
            };
            box.Click += (sender, e) => RaiseClick();
        }

        // Raised for every change, by the user or by code.
        public event CheckBoxChangeEventHandler CheckedChanged;

        public bool Checked
        {
            get { return box.Checked; }
            set { box.Checked = value; }
        }

        public CheckState CheckState
        {
            get { return box.CheckState; }
            set { box.CheckState = value; }
        }
    }

    public class ComboBoxItem : BaseItem
    {
        private readonly ComboBox combo = new ComboBox();

        public ComboBoxItem()
        {
            combo.DropDownStyle = ComboBoxStyle.DropDownList;
            combo.Width = 64;
            combo.Margin = new Padding(1);
            View = combo;
            // Click means the user picked an item; selections made by code raise nothing. Mono
            // commits mouse picks only: a key that changes the pick clicks too.
            combo.SelectionChangeCommitted += (sender, e) => RaiseClick();
            int before = -1;
            combo.PreviewKeyDown += (sender, e) => before = combo.SelectedIndex;
            combo.KeyDown += (sender, e) =>
            {
                if (combo.SelectedIndex != before)
                {
                    RaiseClick();
                }
            };
        }

        /// <summary>
        /// The hosted combo box, for the handlers the program joins to it (KeyUp, SelectedValueChanged).
        /// </summary>
        public ComboBox ComboBoxEx
        {
            get { return combo; }
        }

        public ComboBox.ObjectCollection Items
        {
            get { return combo.Items; }
        }

        public int SelectedIndex
        {
            get { return combo.SelectedIndex; }
            set { combo.SelectedIndex = value; }
        }

        // Setting selects the item equal to the value; a value not in the list changes nothing.
        public object SelectedItem
        {
            get { return combo.SelectedItem; }
            set
            {
                int index = combo.Items.IndexOf(value);
                if (index >= 0)
                {
                    combo.SelectedIndex = index;
                }
            }
        }

        // Text that is not one of the items leaves none selected, as typing it does.
        public override string Text
        {
            get { return combo.Text; }
            set
            {
                if (combo.FindStringExact(value) < 0)
                {
                    combo.SelectedIndex = -1;
                }
                combo.Text = value;
            }
        }

        // The text in the edit box.
        public string ControlText
        {
            get { return combo.Text; }
            set { combo.Text = value; }
        }

        public ComboBoxStyle DropDownStyle
        {
            get { return combo.DropDownStyle; }
            set { combo.DropDownStyle = value; }
        }

        public int ComboWidth
        {
            get { return combo.Width; }
            set { combo.Width = value; }
        }

        public int DropDownHeight
        {
            get { return combo.DropDownHeight; }
            set { combo.DropDownHeight = value; }
        }

        public string Caption { get; set; }

        public int ItemHeight { get; set; }

        public bool PreventEnterBeep { get; set; }
    }

    public class LabelItem : BaseItem
    {
        private readonly Label label = new Label();

        public LabelItem()
        {
            label.AutoSize = true;
            label.Padding = new Padding(0, 4, 0, 0);
            View = label;
        }

        public Color ForeColor
        {
            get { return label.ForeColor; }
            set { label.ForeColor = value; }
        }

        /// <summary>
        /// The border, padding and Stretch settings are kept only. The label draws no border, and
        /// its padding is fixed by the constructor, while DotNetBar's LabelItem draws its border on
        /// the chosen sides and pads its text by these values.
        /// </summary>
        public eBorderSide BorderSide { get; set; }

        public eBorderType BorderType { get; set; }

        public int PaddingBottom { get; set; }

        public int PaddingTop { get; set; }

        public bool Stretch { get; set; }
    }

    /// <summary>
    /// A track bar with its Text as a label in front of it.
    /// </summary>
    public class SliderItem : BaseItem
    {
        private readonly Label label = new Label();
        private readonly TrackBar bar = new TrackBar();

        public SliderItem()
        {
            FlowLayoutPanel panel = new FlowLayoutPanel();
            panel.AutoSize = true;
            panel.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            panel.WrapContents = false;
            panel.Margin = new Padding(1);
            label.AutoSize = true;
            label.Padding = new Padding(0, 4, 0, 0);
            bar.AutoSize = false;
            bar.Size = new Size(100, 24);
            bar.TickStyle = TickStyle.None;
            bar.Maximum = 100;
            panel.Controls.Add(label);
            panel.Controls.Add(bar);
            View = panel;
            bar.ValueChanged += (sender, e) =>
            {
                if (ValueChanged != null)
                {
                    ValueChanged(this, EventArgs.Empty);
                }
            };
        }

        public event EventHandler ValueChanged;

        public override string Text
        {
            get { return label.Text; }
            set { label.Text = value; }
        }

        public int Value
        {
            get { return bar.Value; }
            set { bar.Value = value; }
        }

        public int Minimum
        {
            get { return bar.Minimum; }
            set { bar.Minimum = value; }
        }

        public int Maximum
        {
            get { return bar.Maximum; }
            set { bar.Maximum = value; }
        }

        public int Step
        {
            get { return bar.SmallChange; }
            set
            {
                bar.SmallChange = value;
                bar.LargeChange = value;
            }
        }

        public int Width
        {
            get { return bar.Width; }
            set { bar.Width = value; }
        }
    }

    public class ProgressBarItem : BaseItem
    {
        public ProgressBarItem()
        {
            ProgressBar bar = new ProgressBar();
            bar.Size = new Size(100, 16);
            bar.Margin = new Padding(1, 5, 1, 1);
            View = bar;
        }

        /// <summary>
        /// The chunk colors and the gradient angle are kept only, so the bar is drawn in the
        /// system's own style. DotNetBar's ProgressBarItem paints its chunks with these colors.
        /// </summary>
        public Color ChunkColor { get; set; }

        public Color ChunkColor2 { get; set; }

        public float ChunkGradientAngle { get; set; }

        public eMenuVisibility MenuVisibility { get; set; }

        public bool RecentlyUsed { get; set; }
    }

    // The program gives none of these a control, so they show nothing.
    public class ControlContainerItem : BaseItem
    {
        public bool AllowItemResize { get; set; }

        public eMenuVisibility MenuVisibility { get; set; }
    }

    /// <summary>
    /// Lays its sub-items out in a row, or in a column when LayoutOrientation is Vertical.
    /// </summary>
    public class ItemContainer : BaseItem
    {
        private readonly FlowLayoutPanel panel = new FlowLayoutPanel();
        private eOrientation orientation;

        public ItemContainer()
        {
            panel.AutoSize = true;
            panel.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            panel.WrapContents = false;
            panel.Margin = new Padding(0);
            View = panel;
            BackgroundStyle = new ElementStyle();
        }

        public eOrientation LayoutOrientation
        {
            get { return orientation; }
            set
            {
                orientation = value;
                panel.FlowDirection = value == eOrientation.Vertical ? FlowDirection.TopDown : FlowDirection.LeftToRight;
            }
        }

        public ElementStyle BackgroundStyle { get; private set; }

        /// <summary>
        /// The alignment, spacing, minimum size and ResizeItemsToFit settings are kept only. The
        /// flow panel packs the items from its top left corner, each with its own margin, while
        /// DotNetBar's container aligns, spaces and sizes its items by these settings.
        /// </summary>
        public eHorizontalItemsAlignment HorizontalItemAlignment { get; set; }

        public eVerticalItemsAlignment VerticalItemAlignment { get; set; }

        public int ItemSpacing { get; set; }

        public Size MinimumSize { get; set; }

        public bool ResizeItemsToFit { get; set; }

        internal override void OnSubItemAdded(BaseItem item)
        {
            if (item.View != null)
            {
                panel.Controls.Add(item.View);
            }
        }
    }
}
