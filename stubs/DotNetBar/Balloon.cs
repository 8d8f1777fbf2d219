// Stand-in for DotNetBar (DevComponents): the balloon popup and the tooltips, on plain Windows
// Forms controls; not the vendor's code.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>
    /// A small borderless window: caption image and caption text on top, Text below.
    /// </summary>
    public class Balloon : Form
    {
        private readonly PictureBox picture = new PictureBox();
        private readonly Label caption = new Label();
        private readonly Label body = new Label();
        private readonly Label closeButton = new Label();
        private bool showCloseButton;
        private bool takeFocus;

        public Balloon()
        {
            FormBorderStyle = FormBorderStyle.None;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.Manual;
            BackColor = SystemColors.Info;
            ForeColor = SystemColors.InfoText;
            picture.SetBounds(6, 6, 16, 16);
            picture.SizeMode = PictureBoxSizeMode.Zoom;
            caption.Location = new Point(26, 6);
            caption.AutoSize = true;
            caption.Font = new Font(Font, FontStyle.Bold);
            body.Location = new Point(6, 28);
            closeButton.Text = "x";
            closeButton.AutoSize = true;
            closeButton.Visible = false;
            closeButton.Click += (sender, e) => Hide();
            Controls.AddRange(new Control[] { picture, caption, body, closeButton });
            foreach (Control control in new Control[] { picture, caption, body })
            {
                control.Click += (sender, e) => OnClick(e);
            }
            AutoResize();
        }

        public Image CaptionImage
        {
            get { return picture.Image; }
            set { picture.Image = value; }
        }

        public string CaptionText
        {
            get { return caption.Text; }
            set { caption.Text = value; }
        }

        // A small "x" in the top right corner hides the balloon.
        public bool ShowCloseButton
        {
            get { return showCloseButton; }
            set
            {
                showCloseButton = value;
                closeButton.Visible = value;
            }
        }

        public eBallonStyle Style { get; set; }

        public eAlertAnimation AlertAnimation { get; set; }

        public bool AutoClose { get; set; }

        protected override bool ShowWithoutActivation
        {
            get { return !takeFocus; }
        }

        // Sizes the balloon to its caption and text (text wrapped at 300 pixels).
        public void AutoResize()
        {
            Size text = TextRenderer.MeasureText(body.Text, body.Font, new Size(300, 0), TextFormatFlags.WordBreak);
            body.Size = text;
            int width = Math.Max(caption.Right + 24, body.Right + 6);
            ClientSize = new Size(width, body.Bottom + 8);
            closeButton.Location = new Point(width - closeButton.Width - 4, 4);
        }

        /// <summary>
        /// Shows the balloon just under the reference control.
        /// </summary>
        public void Show(Control referenceControl, bool balloonFocus)
        {
            takeFocus = balloonFocus;
            Location = referenceControl.PointToScreen(new Point(0, referenceControl.Height));
            Show();
            // Without balloonFocus the keyboard stays with the owner (a window manager may
            // have given it to the new window).
            if (!balloonFocus && Owner != null)
            {
                Owner.Activate();
            }
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            body.Text = Text;
        }
    }

    // Keeps the designer's settings; the program reads CaptionImage and Enabled.
    public class BalloonTip : Component
    {
        public Image CaptionImage { get; set; }

        public bool Enabled { get; set; }

        public int AutoCloseTimeOut { get; set; }

        public bool ShowCloseButton { get; set; }
    }

    /// <summary>
    /// Shows each tooltip's header and body as a plain tooltip of the item's control.
    /// </summary>
    public class SuperTooltip : Component
    {
        private readonly ToolTip toolTip = new ToolTip();

        public Font DefaultFont { get; set; }

        public string LicenseKey { get; set; }

        public void SetSuperTooltip(BaseItem item, SuperTooltipInfo info)
        {
            if (item.View != null)
            {
                SetSuperTooltip(item.View, info);
            }
        }

        public void SetSuperTooltip(Control control, SuperTooltipInfo info)
        {
            string text = null;
            if (info != null)
            {
                text = string.IsNullOrEmpty(info.Body) ? info.Header : info.Header + Environment.NewLine + info.Body;
            }
            toolTip.SetToolTip(control, text);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                toolTip.Dispose();
            }
            base.Dispose(disposing);
        }
    }

    public class SuperTooltipInfo
    {
        public SuperTooltipInfo(string headerText, string footerText, string bodyText, Image bodyImage, Image footerImage, eTooltipColor color)
        {
            Header = headerText;
            Body = bodyText;
        }

        public SuperTooltipInfo(string headerText, string footerText, string bodyText, Image bodyImage, Image footerImage, eTooltipColor color, bool showHeader, bool showFooter, Size size)
            : this(headerText, footerText, bodyText, bodyImage, footerImage, color)
        {
        }

        internal string Header { get; private set; }

        internal string Body { get; private set; }
    }
}
