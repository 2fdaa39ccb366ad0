/*
 * Loads PNG bitmaps and icons embedded in the assembly that contains this class, under a fixed
 * resource-name prefix. Each getter caches its image in its own static field on first request, so
 * later calls return the same Image object. The caption-bar getter picks its file from
 * AppSettings' offline and debug flags, which are read only on that first call, so later flag
 * changes don't affect the cached image. Loading failures surface as an Exception that wraps the
 * original and names the resource.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Reflection;

public static class ImageResources
{
	private static Image captionBar;

	private static Image captionBar3;

	private static Image captionBarHot;

	private static Image captionXp;

	private static Image close;

	private static Image closeHot;

	private static Image minimize;

	private static Image minimizeHot;

	private static Image help;

	private static Image helpHot;

	private static Image toTray;

	private static Image toTrayHot;

	private static Image leftArrow;

	private static Image rightArrow;

	private static Image downArrow;

	private static Image downArrowActive;

	private static Image leftArrowActive;

	private static Image rightArrowActive;

	private static Image captionBarXp;

	/// <summary>
	/// Guards only the caption-bar cache.
	/// </summary>
	private static object locker = new object();

	/// <summary>
	/// Offline takes precedence over debug: offline loads the XP caption file directly, while the
	/// other two branches store a clone of the loaded bitmap.
	/// </summary>
	public static Image GetCaptionBarImage()
	{
		lock (ImageResources.locker)
		{
			if (captionBar == null)
			{
				if (AppSettings.IsOffline)
				{
					captionBar = ImageResources.LoadImage("form_caption_xp.png");
				}
				else if (AppSettings.IsDebugEnabled)
				{
					captionBar = (Image)ImageResources.LoadImage("Win7.bara.png").Clone();
				}
				else
				{
					captionBar = (Image)ImageResources.LoadImage("bara.png").Clone();
				}
			}
			return captionBar;
		}
	}

	/// <summary>
	/// Unlike the caption-bar getter, this one checks and fills its cache without taking the lock;
	/// debug selects the Win7 variant.
	/// </summary>
	public static Image GetCaptionBarHotImage()
	{
		if (captionBarHot == null)
		{
			if (AppSettings.IsDebugEnabled)
			{
				captionBarHot = ImageResources.LoadImage("Win7.bara_hot.png");
			}
			else
			{
				captionBarHot = ImageResources.LoadImage("bara_hot.png");
			}
		}
		return captionBarHot;
	}

	public static Image GetCaptionBar3Image()
	{
		if (captionBar3 == null)
		{
			captionBar3 = ImageResources.LoadImage("bara3.png");
		}
		return captionBar3;
	}

	/// <summary>
	/// Loads the same file as the offline caption bar but keeps it in its own cache, so the two
	/// getters hold separate Image objects.
	/// </summary>
	public static Image GetCaptionXpImage()
	{
		if (captionXp == null)
		{
			captionXp = ImageResources.LoadImage("form_caption_xp.png");
		}
		return captionXp;
	}

	public static Image GetCloseImage()
	{
		if (close == null)
		{
			close = ImageResources.LoadImage("close1.png");
		}
		return close;
	}

	public static Image GetCloseHotImage()
	{
		if (closeHot == null)
		{
			closeHot = ImageResources.LoadImage("close2.png");
		}
		return closeHot;
	}

	public static Image GetMinimizeImage()
	{
		if (minimize == null)
		{
			minimize = ImageResources.LoadImage("minimize1.png");
		}
		return minimize;
	}

	public static Image GetMinimizeHotImage()
	{
		if (minimizeHot == null)
		{
			minimizeHot = ImageResources.LoadImage("minimize2.png");
		}
		return minimizeHot;
	}

	public static Image GetHelpImage()
	{
		if (help == null)
		{
			help = ImageResources.LoadImage("help1.png");
		}
		return help;
	}

	public static Image GetHelpHotImage()
	{
		if (helpHot == null)
		{
			helpHot = ImageResources.LoadImage("help2.png");
		}
		return helpHot;
	}

	public static Image GetToTrayImage()
	{
		if (toTray == null)
		{
			toTray = ImageResources.LoadImage("totray1.png");
		}
		return toTray;
	}

	public static Image GetToTrayHotImage()
	{
		if (toTrayHot == null)
		{
			toTrayHot = ImageResources.LoadImage("totray2.png");
		}
		return toTrayHot;
	}

	public static Image GetLeftArrowImage()
	{
		if (leftArrow == null)
		{
			leftArrow = ImageResources.LoadImage("left_arrow.png");
		}
		return leftArrow;
	}

	public static Image GetRightArrowImage()
	{
		if (rightArrow == null)
		{
			rightArrow = ImageResources.LoadImage("right_arrow.png");
		}
		return rightArrow;
	}

	public static Image GetDownArrowImage()
	{
		if (downArrow == null)
		{
			downArrow = ImageResources.LoadImage("down_arrow.png");
		}
		return downArrow;
	}

	public static Image GetLeftArrowActiveImage()
	{
		if (leftArrowActive == null)
		{
			leftArrowActive = ImageResources.LoadImage("left_arrow_active.png");
		}
		return leftArrowActive;
	}

	public static Image GetRightArrowActiveImage()
	{
		if (rightArrowActive == null)
		{
			rightArrowActive = ImageResources.LoadImage("right_arrow_active.png");
		}
		return rightArrowActive;
	}

	public static Image GetDownArrowActiveImage()
	{
		if (downArrowActive == null)
		{
			downArrowActive = ImageResources.LoadImage("down_arrow_active.png");
		}
		return downArrowActive;
	}

	public static Image GetCaptionBarXpImage()
	{
		if (captionBarXp == null)
		{
			captionBarXp = ImageResources.LoadImage("baraXP.png");
		}
		return captionBarXp;
	}

	/// <summary>
	/// Reads an icon from the Icons resource folder, converts it to a bitmap and draws it with
	/// bicubic interpolation into a new bitmap of the requested size, so Size(16,16) yields a 16×16
	/// bitmap whatever the icon's stored size. Nothing is cached, so each call builds a new bitmap.
	/// Any failure, including a missing resource, becomes an Exception that carries the short icon
	/// name.
	/// </summary>
	public static Bitmap LoadIconBitmap(string name, Size size)
	{
		Bitmap result;
		try
		{
			string resourceName = "DTweak.Base.Bitmaps.Icons." + name;
			Bitmap iconBitmap = new Icon(Assembly.GetAssembly(typeof(ImageResources)).GetManifestResourceStream(resourceName)).ToBitmap();
			Bitmap scaledBitmap = new Bitmap(size.Width, size.Height);
			Graphics graphics = Graphics.FromImage(scaledBitmap);
			graphics.SmoothingMode = SmoothingMode.AntiAlias;
			graphics.InterpolationMode = InterpolationMode.HighQualityBicubic;
			graphics.DrawImage(iconBitmap, 0, 0, size.Width, size.Height);
			graphics.Dispose();
			result = scaledBitmap;
		}
		catch (Exception inner)
		{
			throw new Exception("Icon " + name + " not found.", inner);
		}
		return result;
	}

	/// <summary>
	/// Returns a new Icon on each call; the prefix is added to name before the lookup, so the error
	/// message shows the full resource name.
	/// </summary>
	public static Icon LoadIcon(string name)
	{
		Icon result;
		try
		{
			name = "DTweak.Base.Bitmaps.Icons." + name;
			result = new Icon(Assembly.GetAssembly(typeof(ImageResources)).GetManifestResourceStream(name));
		}
		catch (Exception inner)
		{
			throw new Exception("Icon " + name + " not found.", inner);
		}
		return result;
	}

	/// <summary>
	/// Every cached getter goes through here. When a resource is missing, GetManifestResourceStream
	/// yields null and constructing the bitmap fails; in either case the caller gets an Exception
	/// carrying the full prefixed resource name.
	/// </summary>
	public static Image LoadImage(string name)
	{
		try
		{
			name = "DTweak.Base.Bitmaps." + name;
			return new Bitmap(Assembly.GetAssembly(typeof(ImageResources)).GetManifestResourceStream(name));
		}
		catch (Exception inner)
		{
			throw new Exception("Image " + name + " not found.", inner);
		}
	}
}
