/*
 * Borderless window base that draws its own caption strip: a label across the top, four image
 * buttons at its right end, and a panel docked to fill the rest for dialog content. The
 * constructor runs the designer layout, then applies colors and images chosen from AppSettings and
 * wires up the clicks. Resizing goes through SetContentSize so that the caption strip follows the
 * new width.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

public class BaseForm : Form
{
	private IContainer components;

	protected Label CaptionLabel;

	protected Panel FramePanel;

	/// <summary>The names the dialogs built on this form use for its content panel.</summary>
	protected Panel b { get { return FramePanel; } }

	protected Panel contentPanel { get { return FramePanel; } }

	protected Panel PanelControl { get { return FramePanel; } }

	protected Panel BaseViewSideUpper { get { return FramePanel; } }

	protected HoverLabel closeButton;

	protected HoverLabel minimizeButton;

	protected HoverLabel toTrayButton;

	protected HoverLabel helpButton;

	/// <summary>
	/// Raised by a help button click with this form as sender; nothing happens when no handler is
	/// attached.
	/// </summary>
	public event EventHandler HelpRequested;

	[DllImport("user32.dll", EntryPoint = "SendMessage")]
	public static extern int SendMessage(IntPtr hWnd, int msg, int wParam, int lParam);

	[DllImport("user32.dll", EntryPoint = "ReleaseCapture")]
	public static extern bool ReleaseCapture();

	protected override void Dispose(bool disposing)
	{
		if (disposing && this.components != null)
		{
			this.components.Dispose();
		}
		base.Dispose(disposing);
	}

	/// <summary>
	/// The SetContentSize call comes after the label and all four buttons are created, because
	/// ArrangeCaption reads and moves them.
	/// </summary>
	private void InitializeComponent()
	{
		ComponentResourceManager componentResourceManager = new ComponentResourceManager(typeof(BaseForm));
		this.CaptionLabel = new Label();
		this.FramePanel = new Panel();
		this.helpButton = new HoverLabel();
		this.toTrayButton = new HoverLabel();
		this.closeButton = new HoverLabel();
		this.minimizeButton = new HoverLabel();
		((ISupportInitialize)this.helpButton).BeginInit();
		((ISupportInitialize)this.toTrayButton).BeginInit();
		((ISupportInitialize)this.closeButton).BeginInit();
		((ISupportInitialize)this.minimizeButton).BeginInit();
		this.SuspendLayout();
		this.CaptionLabel.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
		this.CaptionLabel.BackColor = Color.Transparent;
		this.CaptionLabel.Cursor = Cursors.Arrow;
		this.CaptionLabel.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 204);
		this.CaptionLabel.ForeColor = Color.WhiteSmoke;
		this.CaptionLabel.Location = new Point(0, 0);
		this.CaptionLabel.Margin = new Padding(4, 0, 4, 0);
		this.CaptionLabel.Name = "captionLabel";
		this.CaptionLabel.Size = new Size(691, 22);
		this.CaptionLabel.TabIndex = 6;
		this.CaptionLabel.Text = "PanelCaption";
		this.CaptionLabel.TextAlign = ContentAlignment.MiddleCenter;
		this.CaptionLabel.TextChanged += new EventHandler(this.OnCaptionTextChanged);
		this.CaptionLabel.MouseMove += new MouseEventHandler(this.OnCaptionMouseMove);
		this.FramePanel.BackColor = Color.Transparent;
		this.FramePanel.BorderStyle = BorderStyle.FixedSingle;
		this.FramePanel.Dock = DockStyle.Fill;
		this.FramePanel.Location = new Point(0, 0);
		this.FramePanel.Margin = new Padding(4, 4, 4, 4);
		this.FramePanel.Name = "panel1";
		this.FramePanel.Size = new Size(691, 252);
		this.FramePanel.TabIndex = 7;
		this.helpButton.Anchor = (AnchorStyles.Right | AnchorStyles.Top);
		this.helpButton.BackgroundImageLayout = ImageLayout.None;
		this.helpButton.SetHoverSource(null);
		this.helpButton.SetNormalSource(null);
		this.helpButton.SetHoverBase(null);
		this.helpButton.SetNormalBase(null);
		this.helpButton.SetShowBorder(false);
		this.helpButton.SetActive(false);
		this.helpButton.Location = new Point(575, 0);
		this.helpButton.Margin = new Padding(4, 0, 4, 0);
		this.helpButton.Name = "helpButton";
		this.helpButton.Size = new Size(24, 18);
		this.helpButton.TabIndex = 13;
		this.helpButton.Visible = false;
		this.toTrayButton.Anchor = (AnchorStyles.Right | AnchorStyles.Top);
		this.toTrayButton.BackgroundImageLayout = ImageLayout.None;
		this.toTrayButton.SetHoverSource(null);
		this.toTrayButton.SetNormalSource(null);
		this.toTrayButton.SetHoverBase(null);
		this.toTrayButton.SetNormalBase(null);
		this.toTrayButton.SetShowBorder(false);
		this.toTrayButton.SetActive(false);
		this.toTrayButton.Location = new Point(612, 0);
		this.toTrayButton.Margin = new Padding(4, 0, 4, 0);
		this.toTrayButton.Name = "toTrayButton";
		this.toTrayButton.Size = new Size(18, 18);
		this.toTrayButton.TabIndex = 12;
		this.toTrayButton.Visible = false;
		this.closeButton.Anchor = (AnchorStyles.Right | AnchorStyles.Top);
		this.closeButton.BackgroundImageLayout = ImageLayout.None;
		this.closeButton.SetHoverSource(null);
		this.closeButton.SetNormalSource(null);
		this.closeButton.SetHoverBase(null);
		this.closeButton.SetNormalBase(null);
		this.closeButton.SetShowBorder(false);
		this.closeButton.SetActive(false);
		this.closeButton.Location = new Point(665, 0);
		this.closeButton.Margin = new Padding(4, 0, 4, 0);
		this.closeButton.Name = "closeButton";
		this.closeButton.Size = new Size(18, 18);
		this.closeButton.TabIndex = 0;
		this.minimizeButton.Anchor = (AnchorStyles.Right | AnchorStyles.Top);
		this.minimizeButton.BackgroundImageLayout = ImageLayout.None;
		this.minimizeButton.SetHoverSource(null);
		this.minimizeButton.SetNormalSource(null);
		this.minimizeButton.SetHoverBase(null);
		this.minimizeButton.SetNormalBase(null);
		this.minimizeButton.SetShowBorder(false);
		this.minimizeButton.SetActive(false);
		this.minimizeButton.Location = new Point(639, 0);
		this.minimizeButton.Margin = new Padding(4, 0, 4, 0);
		this.minimizeButton.Name = "minimizeButton";
		this.minimizeButton.Size = new Size(18, 18);
		this.minimizeButton.TabIndex = 8;
		this.AutoScaleDimensions = new SizeF(6f, 13f);
		this.AutoScaleMode = AutoScaleMode.Font;
		this.SetContentSize(new Size(691, 252));
		this.Controls.Add(this.toTrayButton);
		this.Controls.Add(this.minimizeButton);
		this.Controls.Add(this.closeButton);
		this.Controls.Add(this.helpButton);
		this.Controls.Add(this.CaptionLabel);
		this.Controls.Add(this.FramePanel);
		this.FormBorderStyle = FormBorderStyle.None;
		this.Icon = (Icon)componentResourceManager.GetObject("$this.Icon");
		this.Margin = new Padding(4, 4, 4, 4);
		this.Name = "BaseForm";
		this.StartPosition = FormStartPosition.CenterScreen;
		this.Text = "BaseForm";
		((ISupportInitialize)this.helpButton).EndInit();
		((ISupportInitialize)this.toTrayButton).EndInit();
		((ISupportInitialize)this.closeButton).EndInit();
		((ISupportInitialize)this.minimizeButton).EndInit();
		this.ResumeLayout(false);
	}

	public BaseForm()
	{
		this.InitializeComponent();
		this.BackColor = AppSettings.BackgroundColor;
		this.ForeColor = AppSettings.BorderColor;
		if (AppSettings.IsOffline)
		{
			this.CaptionLabel.BackgroundImage = ImageResources.GetCaptionXpImage();
		}
		else
		{
			this.CaptionLabel.BackgroundImageLayout = ImageLayout.Stretch;
			this.CaptionLabel.BackgroundImage = ImageResources.GetCaptionBarImage();
		}
		this.CaptionLabel.Text = this.Text;
		this.closeButton.SetHoverBase(ImageResources.GetCloseImage());
		this.closeButton.SetNormalBase(ImageResources.GetCloseHotImage());
		this.closeButton.Click += new EventHandler(this.OnCloseClick);
		this.minimizeButton.SetHoverBase(ImageResources.GetMinimizeImage());
		this.minimizeButton.SetNormalBase(ImageResources.GetMinimizeHotImage());
		this.minimizeButton.Click += new EventHandler(this.OnMinimizeClick);
		this.toTrayButton.SetHoverBase(ImageResources.GetToTrayImage());
		this.toTrayButton.SetNormalBase(ImageResources.GetToTrayHotImage());
		this.helpButton.SetHoverBase(ImageResources.GetHelpImage());
		this.helpButton.SetNormalBase(ImageResources.GetHelpHotImage());
		this.helpButton.Click += new EventHandler(this.OnHelpClick);
		// Copies the bottom-right 18×18 corner of the caption background into one bitmap, used
		// below as the normal and hover source for all four buttons; for a 700×22 image the source
		// rectangle is (682, 4, 18, 18).
		Bitmap bitmap = new Bitmap(18, 18);
		Graphics graphics = Graphics.FromImage(bitmap);
		Rectangle srcRect = new Rectangle(this.CaptionLabel.BackgroundImage.Width - 18, this.CaptionLabel.BackgroundImage.Height - 18, 18, 18);
		Rectangle bounds = new Rectangle(0, 0, 18, 18);
		graphics.DrawImage(this.CaptionLabel.BackgroundImage, bounds, srcRect, GraphicsUnit.Pixel);
		graphics.Dispose();
		this.closeButton.SetNormalSource(bitmap);
		this.closeButton.SetHoverSource(bitmap);
		this.minimizeButton.SetNormalSource(bitmap);
		this.minimizeButton.SetHoverSource(bitmap);
		this.toTrayButton.SetNormalSource(bitmap);
		this.toTrayButton.SetHoverSource(bitmap);
		this.helpButton.SetNormalSource(bitmap);
		this.helpButton.SetHoverSource(bitmap);
		this.FramePanel.Paint += new PaintEventHandler(this.OnFramePaint);
		ToolTip toolTip = new ToolTip();
		toolTip.SetToolTip(this.minimizeButton, "Minimize");
		toolTip.SetToolTip(this.closeButton, "Close");
		toolTip.SetToolTip(this.toTrayButton, "Minimize to tray");
	}

	private void OnHelpClick(object sender, EventArgs e)
	{
		if (this.HelpRequested != null)
		{
			this.HelpRequested(this, EventArgs.Empty);
		}
	}

	/// <summary>
	/// Draws a 2-pixel black frame inset by the pen width so its right and bottom edges stay inside
	/// the panel: a 691×252 panel gets a 689×250 rectangle. Nothing is drawn in debug mode.
	/// </summary>
	private void OnFramePaint(object sender, PaintEventArgs e)
	{
		if (AppSettings.IsDebugEnabled)
		{
			return;
		}
		int penWidth = 2;
		Graphics graphics = e.Graphics;
		Pen pen = new Pen(Color.Black, penWidth);
		graphics.DrawRectangle(pen, 0, 0, this.FramePanel.Width - penWidth, this.FramePanel.Height - penWidth);
	}

	private void OnMinimizeClick(object sender, EventArgs e)
	{
		base.WindowState = FormWindowState.Minimized;
	}

	/// <summary>
	/// Virtual so derived dialogs can change what the close button does.
	/// </summary>
	protected virtual void OnCloseClick(object sender, EventArgs e)
	{
		this.Close();
	}

	public Size GetContentSize()
	{
		return base.ClientSize;
	}

	public void SetContentSize(Size value)
	{
		base.ClientSize = value;
		this.ArrangeCaption();
	}

	/// <summary>
	/// Stretches the label to the client width and places the buttons right to left, 3 pixels from
	/// the edge, each shifted by the width of the one to its right: at width 691 with 18-pixel
	/// buttons, close is at 670, minimize 652, to-tray 634 and help 616.
	/// </summary>
	private void ArrangeCaption()
	{
		int top = 0;
		this.CaptionLabel.Size = new Size(this.GetContentSize().Width, this.CaptionLabel.Height);
		this.closeButton.Location = new Point(this.GetContentSize().Width - this.closeButton.Width - 3, top);
		this.minimizeButton.Location = new Point(this.closeButton.Location.X - this.closeButton.Width, top);
		this.toTrayButton.Location = new Point(this.minimizeButton.Location.X - this.minimizeButton.Width, top);
		this.helpButton.Location = new Point(this.toTrayButton.Location.X - this.toTrayButton.Width, top);
	}

	public override string Text
	{
		get
		{
			return base.Text;
		}
		set
		{
			base.Text = value;
			if (this.CaptionLabel != null)
			{
				this.CaptionLabel.Text = value;
			}
		}
	}

	/// <summary>
	/// Copies the form's Text back whenever the label's text changes, keeping the two equal;
	/// assigning an equal string raises no new TextChanged, so this does not loop.
	/// </summary>
	private void OnCaptionTextChanged(object sender, EventArgs e)
	{
		this.CaptionLabel.Text = this.Text;
	}

	/// <summary>
	/// Acts only while the left button is held: it releases mouse capture, then sends the message
	/// shown to the form's own handle.
	/// </summary>
	private void OnCaptionMouseMove(object sender, MouseEventArgs e)
	{
		if (e.Button != MouseButtons.Left)
		{
			return;
		}
		BaseForm.ReleaseCapture();
		BaseForm.SendMessage(this.Handle, 161, 2, 0);
	}
}
