/*
 * Draws a check box whose box glyph is replaced by embedded bitmaps chosen by its checked, enabled
 * and hover state. Mouse enter and leave toggle a hover flag, switch the font between bold and
 * regular, swap the text color, then force a repaint. The paint handler blanks the area of the
 * standard box and draws the chosen image in its place. The six images are loaded lazily from the
 * assembly's manifest resources and cached in static fields, so every instance shares one copy of
 * each.
 */
using System;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

public class ImageCheckBox : CheckBox
{
	private bool isHovered;

	/// <summary>
	/// Text color captured on mouse enter and restored on leave; it stays Color.Empty until the
	/// first enter.
	/// </summary>
	private Color savedForeColor;

	private static Image checkImage;

	private static Image uncheckImage;

	private static Image checkActiveImage;

	private static Image uncheckActiveImage;

	private static Image checkInactiveImage;

	private static System.Drawing.Image uncheckInactiveImage;

	/// <summary>
	/// Flat style and a background from the palette let the painted square blend in; a height of 17
	/// gives a vertical middle of 8 for the paint math.
	/// </summary>
	public ImageCheckBox()
	{
		base.Paint += new System.Windows.Forms.PaintEventHandler(ImageCheckBox_Paint);
		base.MouseEnter += new System.EventHandler(ImageCheckBox_MouseEnter);
		base.MouseLeave += new System.EventHandler(ImageCheckBox_MouseLeave);
		FlatStyle = System.Windows.Forms.FlatStyle.Flat;
		AutoSize = true;
		Height = 17;
		BackColor = AppSettings.BackgroundColor;
	}

	private void ImageCheckBox_MouseLeave(object sender, System.EventArgs e)
	{
		isHovered = false;
		Font = new Font(Font, FontStyle.Regular);
		ForeColor = savedForeColor;
		Refresh();
	}

	private void ImageCheckBox_MouseEnter(object sender, System.EventArgs e)
	{
		isHovered = true;
		Font = new Font(Font, FontStyle.Bold);
		// ForeColor is saved before it is replaced, so MouseLeave can restore whatever color the
		// owner had set.
		savedForeColor = ForeColor;
		ForeColor = AppSettings.ActiveTextColor;
		Refresh();
	}

	private void ImageCheckBox_Paint(object sender, PaintEventArgs e)
	{
		// With Height 17, middle is 8 and the 14-pixel square covers y 1 through 14, hiding the
		// base box before the image is drawn centered on the same middle.
		int middle = Height / 2;
		int boxSize = 14;
		Graphics graphics = e.Graphics;
		Pen pen = new Pen(AppSettings.BackgroundColor);
		graphics.FillRectangle(pen.Brush, 0, middle - boxSize / 2, boxSize, boxSize);
		Image image = GetCurrentImage();
		graphics.DrawImage(image, 0, middle - image.Height / 2);
		// When debug is on and the control is disabled, the caption is also drawn in gray, offset
		// one font height from the left edge.
		if (AppSettings.IsDebugEnabled && !Enabled)
		{
			graphics.DrawString(Text, Font, new Pen(Color.Gray).Brush, Font.Height, 2f);
		}
	}

	/// <summary>
	/// Disabled takes precedence over hover: a disabled box gets the inactive image even under the
	/// mouse, otherwise hover picks the active variant.
	/// </summary>
	private Image GetCurrentImage()
	{
		if (!Checked)
		{
			if (!Enabled)
			{
				return GetUncheckInactiveImage();
			}
			if (!isHovered)
			{
				return GetUncheckImage();
			}
			return GetUncheckActiveImage();
		}
		if (!Enabled)
		{
			return GetCheckInactiveImage();
		}
		if (!isHovered)
		{
			return GetCheckImage();
		}
		return GetCheckActiveImage();
	}

	/// <summary>
	/// Loads on first request and caches in a static field; the other five getters follow the same
	/// pattern, and none of them locks.
	/// </summary>
	public static Image GetCheckImage()
	{
		if (checkImage == null)
		{
			checkImage = LoadBitmap("check.png");
		}
		return checkImage;
	}

	public static Image GetCheckActiveImage()
	{
		if (checkActiveImage == null)
		{
			checkActiveImage = LoadBitmap("check_active.png");
		}
		return checkActiveImage;
	}

	public static Image GetCheckInactiveImage()
	{
		if (checkInactiveImage == null)
		{
			checkInactiveImage = LoadBitmap("check_inactive.png");
		}
		return checkInactiveImage;
	}

	public static Image GetUncheckImage()
	{
		if (uncheckImage == null)
		{
			uncheckImage = LoadBitmap("uncheck.png");
		}
		return uncheckImage;
	}

	public static Image GetUncheckActiveImage()
	{
		if (uncheckActiveImage == null)
		{
			uncheckActiveImage = LoadBitmap("uncheck_active.png");
		}
		return uncheckActiveImage;
	}

	public static Image GetUncheckInactiveImage()
	{
		if (uncheckInactiveImage == null)
		{
			uncheckInactiveImage = LoadBitmap("uncheck_inactive.png");
		}
		return uncheckInactiveImage;
	}

	/// <summary>
	/// Copies the resource bitmap into a new Bitmap so the returned image no longer depends on the
	/// stream, which is disposed on return; the copy keeps the source's resolution. Resource names
	/// are the fixed prefix plus the file name.
	/// </summary>
	private static Bitmap LoadBitmap(string fileName)
	{
		using (Stream manifestResourceStream = Assembly.GetAssembly(typeof(ImageCheckBox)).GetManifestResourceStream("DTweak.Base.Bitmaps.CheckBoxImages." + fileName))
		using (Bitmap source = new Bitmap(manifestResourceStream))
		{
			Bitmap bitmap = new Bitmap(source);
			bitmap.SetResolution(source.HorizontalResolution, source.VerticalResolution);
			return bitmap;
		}
	}
}
