/*
 * Label that swaps its background image between two composed bitmaps as the mouse enters and
 * leaves: entering shows the normal bitmap and leaving shows the hover bitmap. Each bitmap is a
 * copy of a source image with a base image drawn over it at the top-left, or a copy of the base
 * alone when no source is set. Every source or base setter rebuilds its bitmap at once. Rebuilding
 * the hover bitmap also displays it, while the normal bitmap waits for the next mouse entry.
 * Errors while composing or showing go to a message box instead of propagating.
 */
using System.Drawing;
using System.Windows.Forms;

public class HoverLabel : Label, System.ComponentModel.ISupportInitialize
{
    private bool active;
    /// <summary>
    /// When true, each show call draws black lines along the top and bottom edges into the composed
    /// bitmap itself. The lines stay there until that bitmap is rebuilt, so clearing this flag
    /// alone does not remove them.
    /// </summary>
    private bool showBorder;
    private Image hoverImage;
    private Image normalImage;
    private Image hoverSource;
    private Image normalSource;
    private Image hoverBase;
    private Image normalBase;
    private System.ComponentModel.IContainer components;
    public HoverLabel()
    {
        InitializeComponent();
        MouseEnter += new System.EventHandler(HoverLabel_MouseEnter);
        MouseLeave += new System.EventHandler(HoverLabel_MouseLeave);
        // The bitmap is drawn unscaled from the top-left corner rather than tiled or stretched.
        BackgroundImageLayout = ImageLayout.None;
    }

    private void ShowHoverImage()
    {
        try
        {
            // Showing and composing both lock the label itself, so a rebuild and a show called
            // from different threads do not interleave on the same bitmap.
            lock (this)
            {
                if (hoverImage != null && showBorder)
                {
                    Pen pen = new Pen(System.Drawing.Color.Black, 1f);
                    using (Graphics graphics = Graphics.FromImage(hoverImage))
                    {
                        graphics.DrawLine(pen, 0, 0, Width, 0);
                        graphics.DrawLine(pen, 0, Height, Width, Height);
                    }
                }
                BackgroundImage = hoverImage;
            }
        }

        catch (System.Exception ex)
        {
            // The full exception text is shown in a modal message box, and the label keeps
            // whatever BackgroundImage it had before the failure.
            System.Windows.Forms.MessageBox.Show(ex.ToString(), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
        }
    }

    private void ShowNormalImage()
    {
        try
        {
            lock (this)
            {
                if (normalImage != null && showBorder)
                {
                    Pen pen = new Pen(System.Drawing.Color.Black, 1f);
                    using (Graphics graphics = Graphics.FromImage(normalImage))
                    {
                        graphics.DrawLine(pen, 0, 0, Width, 0);
                        graphics.DrawLine(pen, 0, Height, Width, Height);
                    }
                }
                    
                BackgroundImage = normalImage;
            }
        }

        catch (System.Exception ex)
        {
            System.Windows.Forms.MessageBox.Show(ex.ToString(), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
        }
    }

    private void ComposeHoverImage()
    {
        try
        {
            lock (this)
            {
                if (hoverSource != null)
                {
                    // Copying keeps the base and any border lines out of the caller's source
                    // image.
                    hoverImage = new Bitmap(hoverSource);
                }
                else
                {
                    // With no source, a copy of the base image is used and shown at once, so the
                    // border is not drawn into the caller's image.
                    hoverImage = hoverBase == null ? null : new Bitmap(hoverBase);
                    ShowHoverImage();
                    return;
                }

                if (hoverBase != null)
                {
                    using (Graphics graphics = Graphics.FromImage(hoverImage))
                    {
                        graphics.DrawImage(hoverBase, 0, 0);
                    }
                }
                ShowHoverImage();
            }
        }
        catch (System.Exception ex)
        {
            System.Windows.Forms.MessageBox.Show(ex.ToString(), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
        }
    }

    /// <summary>
    /// Builds the normal bitmap the same way as the hover one, but only stores the result; it
    /// becomes visible at the next MouseEnter.
    /// </summary>
    private void ComposeNormalImage()
    {
        try
        {
            lock (this)
            {
                if (normalSource != null)
                {
                    normalImage = new Bitmap(normalSource);
                }
                else
                {
                    normalImage = normalBase == null ? null : new Bitmap(normalBase);
                    return;
                }

                if (normalBase != null)
                {
                    using (Graphics graphics = Graphics.FromImage(normalImage))
                    {
                        graphics.DrawImage(normalBase, 0, 0);
                    }
                }
                else
                {
                    return;
                }
            }
        }
        catch (System.Exception ex)
        {
            System.Windows.Forms.MessageBox.Show(ex.ToString(), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
        }
    }

    /// <summary>
    /// Leaving the label restores the hover bitmap, which is also what ComposeHoverImage displays.
    /// </summary>
    private void HoverLabel_MouseLeave(object sender, System.EventArgs e)
    {
        ShowHoverImage();
    }

    /// <summary>
    /// Entering the label shows the normal bitmap.
    /// </summary>
    private void HoverLabel_MouseEnter(object sender, System.EventArgs e)
    {
        ShowNormalImage();
    }

    public void SetActive(bool value)
    {
        active = value;
    }

    /// <summary>
    /// Takes effect at the next show call; nothing is redrawn here.
    /// </summary>
    public void SetShowBorder(bool value)
    {
        showBorder = value;
    }

    /// <summary>
    /// Each source or base setter rebuilds that state's bitmap from both current images, so the
    /// order in which source and base are set does not change the final bitmap.
    /// </summary>
    public void SetHoverSource(Image value)
    {
        hoverSource = value;
        ComposeHoverImage();
    }

    public void SetNormalSource(Image value)
    {
        normalSource = value;
        ComposeNormalImage();
    }

    public void SetHoverBase(Image value)
    {
        hoverBase = value;
        ComposeHoverImage();
    }

    public void SetNormalBase(Image value)
    {
        normalBase = value;
        ComposeNormalImage();
    }

    #region ISupportInitialize Members
    public void BeginInit()
    {
    }

    public void EndInit()
    {
    }
    #endregion

    protected override void Dispose(bool disposing)
    {
        if (disposing && (components != null))
        {
            components.Dispose();
        }
        base.Dispose(disposing);
    }
    private void InitializeComponent()
    {
        components = new System.ComponentModel.Container();
    }
}
