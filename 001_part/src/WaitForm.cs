/*
 * Modal progress popup that runs a delegate on a worker thread while an animated bar moves,
 * together with the bar control itself. ShowWaitForm stores the work and follow-up on a new form,
 * makes it the static current form and opens it on its own thread. The form's Shown event then
 * starts a second thread that runs the work, closes the form through Invoke and runs the
 * follow-up. CloseForm can end the current form early from any thread. The bar runs a third thread
 * that moves an image back and forth and repaints through Invoke until Stop or disposal.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Threading;

// Popup progress dialog that runs work on a background thread
public class WaitForm : BaseForm
{
    private System.ComponentModel.IContainer components;
    private Label pleaseWaitLabel;
    private Label messageLabel;
    private ProgressBarControl progressBar;
    /// <summary>
    /// Shared by every wait form and passed to ShowDialog, so SetOwner must run before ShowWaitForm
    /// to affect that dialog.
    /// </summary>
    private static Form owner;
    /// <summary>
    /// Most recently shown form, which SetMessage and CloseForm act on. It becomes null after
    /// CloseForm, or when this form's work ends while it is still current; SetMessage then throws
    /// NullReferenceException.
    /// </summary>
    private static WaitForm current;
    /// <summary>
    /// Runs on the work thread started from Shown; afterClose runs on that same thread after the
    /// form has closed.
    /// </summary>
    private MethodInvoker work;
    private MethodInvoker afterClose;
    /// <summary>
    /// Set only by CloseForm or the end of the form's work. Until then FormClosing cancels every
    /// close, including the user's.
    /// </summary>
    private bool allowClose;
    /// <summary>
    /// Built by SetIcon at iconSize and smallIconSize pixels; DrawIcon paints only the larger one.
    /// </summary>
    private Bitmap iconImage;
    private Bitmap smallIconImage;
    /// <summary>
    /// When true the icon is drawn at the offset passed to DrawIcon; when false it is drawn flush
    /// with the caption label's right edge.
    /// </summary>
    protected bool alignIconRight;

    protected override void Dispose(bool disposing)
    {
        if (disposing && components != null) {
            components.Dispose();
        }
        
        base.Dispose(disposing);
    }

    /// <summary>
    /// Hides the close and minimize buttons, so together with the FormClosing handler the user has
    /// no way to close the dialog. It also wires the Shown handler that starts the work.
    /// </summary>
    private void InitializeComponent()
    {
        pleaseWaitLabel = new Label();
        messageLabel = new Label();
        progressBar = new ProgressBarControl();
        
        FramePanel.SuspendLayout();
        ((System.ComponentModel.ISupportInitialize)closeButton).BeginInit();
        ((System.ComponentModel.ISupportInitialize)minimizeButton).BeginInit();
        ((System.ComponentModel.ISupportInitialize)toTrayButton).BeginInit();
        SuspendLayout();
        // 
        // CaptionLabel
        // 
        CaptionLabel.Size = new Size(396, 18);
        CaptionLabel.Text = "Working...";
        CaptionLabel.Paint += new PaintEventHandler(CaptionLabel_Paint);
        // 
        // FramePanel
        // 
        FramePanel.Controls.Add(progressBar);
        FramePanel.Controls.Add(messageLabel);
        FramePanel.Controls.Add(pleaseWaitLabel);
        FramePanel.Size = new Size(396, 87);
        FramePanel.Paint += new PaintEventHandler(FramePanel_Paint);
        // 
        // closeButton
        // 
        closeButton.Location = new Point(375, 0);
        closeButton.Visible = false;
        // 
        // minimizeButton
        // 
        minimizeButton.Location = new Point(357, 0);
        minimizeButton.Visible = false;
        // 
        // pleaseWaitLabel
        // 
        pleaseWaitLabel.Location = new Point(297, 64);
        pleaseWaitLabel.Name = "label1";
        pleaseWaitLabel.Size = new Size(94, 13);
        pleaseWaitLabel.TabIndex = 0;
        pleaseWaitLabel.Text = "Please wait...";
        pleaseWaitLabel.TextAlign = ContentAlignment.TopRight;
        // 
        // messageLabel
        // 
        messageLabel.AutoEllipsis = true;
        messageLabel.Location = new Point(3, 64);
        messageLabel.Name = "label2";
        messageLabel.Size = new Size(284, 13);
        messageLabel.TabIndex = 2;
        messageLabel.Text = "...";
        // 
        // progressBar
        // 
        progressBar.Location = new Point(6, 28);
        progressBar.Name = "dProgressBar1";
        progressBar.Size = new Size(382, 15);
        progressBar.TabIndex = 3;
        // 
        // WaitForm
        // 
        AutoScaleDimensions = new SizeF(6F, 13F);
        SetContentSize(new Size(396, 87));
        Name = "WaitForm";
        ShowInTaskbar = false;
        StartPosition = FormStartPosition.CenterParent;
        Text = "Working...";
        Shown += new EventHandler(WaitForm_Shown);
        FormClosing += new FormClosingEventHandler(WaitForm_FormClosing);
        FramePanel.ResumeLayout(false);
        ((System.ComponentModel.ISupportInitialize)closeButton).EndInit();
        ((System.ComponentModel.ISupportInitialize)minimizeButton).EndInit();
        ((System.ComponentModel.ISupportInitialize)toTrayButton).EndInit();
        ResumeLayout(false);
    }

    /// <summary>
    /// Read by SetIcon when building the bitmaps and by DrawIcon for the right-edge offset, so
    /// changing it after SetIcon shifts the icon without resizing it.
    /// </summary>
    protected Int32 iconSize = 24;
    protected Int32 smallIconSize = 16;

        // constructor
        private WaitForm()
        {
            InitializeComponent();
    
        SetIcon(ImageResources.LoadIcon("Time.ico"));
    }

        // sets the message of the current wait form
        public static void SetMessage(string message)
        {
            current.messageLabel.Text = message;
        }

    // Shows the wait form, runs the work and then the follow-up work
    public static void ShowWaitForm(string message, MethodInvoker work, MethodInvoker afterClose)
    {
        // create a new waitform
        WaitForm form = new WaitForm();

        form.work = work;
        form.afterClose = afterClose;
        // Must be assigned before SetMessage, which writes through current.
        current = form;

        SetMessage(message);

        // create thread
        Thread showThread = new Thread(new ThreadStart(form.ShowModal));
        // The dialog and its message loop live on this new thread, so ShowWaitForm returns at once
        // and other threads must reach the form through Invoke.
        showThread.Start();
    }

    // starts the progress bar and shows the dialog
    private void ShowModal()
    {
        // The animation starts before the handle exists; its loop skips repainting until
        // IsHandleCreated is true.
        progressBar.Start();

        // This thread stays blocked here until CloseForm or the end of the work closes the form.
        ShowDialog(owner);
    }

    // Stops the progress bar and closes the current wait form
    public static void CloseForm()
    {
        if (current != null)
        {
            // Stop joins the animation thread before the close is requested.
            current.progressBar.Stop();

            current.allowClose = true;
            if (current.InvokeRequired)
            {
                // Close runs on the dialog's own thread, after which ShowDialog returns and the
                // show thread ends.
                current.Invoke(new MethodInvoker(current.Close));
            }
            else
            {
                current.Close();
            }
            // Cleared unconditionally; a RunWork that finishes later leaves current alone because
            // its compare no longer matches.
            current = null;
        }
    }

    // sets the owner of the dialog
    public static void SetOwner(Form form)
    {
        owner = form;
    }

    // prevent closing unless the form is being closed by CloseForm or the end of its work
    private void WaitForm_FormClosing(object sender, FormClosingEventArgs e)
    {
        if (!allowClose)
        {
            e.Cancel = true;
        }
    }

    private void WaitForm_Shown(object sender, EventArgs e)
    {
        // With no work delegate, only CloseForm closes the form.
        if (work != null)
        {
            // start a new work thread
            Thread workThread;
            workThread = new Thread(new ThreadStart(RunWork));
            workThread.Name = "WaitForm.progress";
            workThread.Start();
        }
    }

    // runs the work, closes the form, then runs the follow-up work
    private void RunWork()
    {
        try
        {
            work.Invoke();
        }
        catch (Exception ex)
        {
            // A failing work delegate is reported, and the form still closes and the follow-up
            // still runs.
            MessageForm.ShowException(ex);
        }

        // Closes the dialog before the follow-up runs. afterClose is read from this instance
        // because current may now be null or another form.
        progressBar.Stop();
        allowClose = true;
        Invoke(new MethodInvoker(Close));
        // Clears current only if it still refers to this form, so a newer form opened meanwhile
        // stays reachable by SetMessage and CloseForm.
        Interlocked.CompareExchange(ref current, null, this);

        if (afterClose != null)
        {
            try
            {
                // Runs on the work thread, not the dialog's thread, after Close has returned.
                afterClose.Invoke();
            }
            catch (Exception ex)
            {
                MessageForm.ShowException(ex);
            }
        }
    }

    // sets the icon drawn in the caption and the frame
    public void SetIcon(Icon icon)
    {
        if (icon == null)
        {
            iconImage = null;
            smallIconImage = null;
            return;
        }

        // Icon(Icon, w, h) picks the nearest stored size rather than scaling, so both bitmaps are
        // checked below and redrawn when their height differs.
        Icon sizedIcon = new Icon(icon, iconSize, iconSize);
        iconImage = sizedIcon.ToBitmap();
        smallIconImage = new Icon(sizedIcon, smallIconSize, smallIconSize).ToBitmap();

        if (smallIconImage.Height != smallIconSize)
        {
            // Scales down from the larger bitmap before that one is itself corrected. For example,
            // an icon holding only 32-pixel images gives a 32-pixel bitmap here, which is drawn
            // down to 16 by 16.
            smallIconImage = new Bitmap(smallIconSize, smallIconSize);
            using (Graphics graphics = Graphics.FromImage(smallIconImage))
            {
                graphics.SmoothingMode = SmoothingMode.AntiAlias;
                graphics.InterpolationMode = InterpolationMode.HighQualityBicubic;
                graphics.DrawImage(iconImage, 0, 0, smallIconSize, smallIconSize);
            }
        }

        if (iconImage.Height != iconSize)
        {
            Bitmap resized = new Bitmap(iconSize, iconSize);
            using (Graphics graphics = Graphics.FromImage(resized))
            {
                graphics.SmoothingMode = SmoothingMode.AntiAlias;
                graphics.InterpolationMode = InterpolationMode.HighQualityBicubic;
                graphics.DrawImage(iconImage, 0, 0, iconSize, iconSize);
            }
            iconImage = resized;
        }
    }

    private void CaptionLabel_Paint(object sender, PaintEventArgs e)
    {
        DrawIcon(e.Graphics, 0, 0);
    }

    private void FramePanel_Paint(object sender, PaintEventArgs e)
    {
        // Offsets of -1 place the icon one pixel up and left of where the caption draws it in its
        // own coordinates.
        DrawIcon(e.Graphics, -1, -1);
    }

    // draws the icon image
    private void DrawIcon(Graphics graphics, Int32 x, Int32 y)
    {
        if (iconImage == null)
        {
            return;
        }

        if (alignIconRight)
        {
            graphics.DrawImage(iconImage, x, y);
        }
        else
        {
            // Right-aligned against the caption width: with a width of 396 and iconSize 24, the
            // caption draws at x 372 and the frame panel at x 371.
            graphics.DrawImage(iconImage, CaptionLabel.Width + x - iconSize, y);
        }
    }
}

// animated progress bar
public class ProgressBarControl : UserControl
{
    private System.ComponentModel.IContainer components;
    /// <summary>
    /// Center of the moving image in pixels, kept between 0 and Width by the animation loop.
    /// </summary>
    private int position;

    // width of the moving image
    private readonly int foreWidth = 50;

    private readonly object paintLock = new object();
    private Thread animationThread;

    // whether the animation is running
    private volatile bool running;

    /// <summary>
    /// Fixed to false in the constructor, so the animation always takes the back-and-forth branch.
    /// </summary>
    private readonly bool showPercent;
    /// <summary>
    /// Stored in pixels, not percent: SetProgress converts to pixels and OnPaint converts back for
    /// the label.
    /// </summary>
    private int progress;

    private bool movingForward = true;

    // the moving image
    private readonly Image foreImage;

    public ProgressBarControl()
	{
        InitializeComponent();

        foreImage = ImageResources.LoadImage("progress_fore.png");
        // The initial 50 is replaced by the loaded image's width, which OnPaint uses to center the
        // image.
        foreWidth = foreImage.Width;

        showPercent = false;
	}

    // starts the progress bar animation
    public void Start()
    {           
        Thread thread = new Thread(new ThreadStart(Animate));
        thread.Priority = ThreadPriority.Highest;
        thread.Name = "DProgressBar";
        animationThread = thread;
        // Set before the thread starts so the loop does not exit on its first check. Calling Start
        // again replaces animationThread, and Stop then joins only the newest thread.
        running = true;

        animationThread.Start();
    }

    protected override void OnPaint(PaintEventArgs e)
    {
        Graphics graphics;
        Pen textPen;
        Brush textBrush;
        Int32 imageX;
        Pen framePen;
        Rectangle frame;

        lock (paintLock)
        {
            graphics = e.Graphics;

            base.OnPaint(e);

            textPen = new Pen(AppSettings.BorderColor);
            textBrush = textPen.Brush;

            // draw the moving image
            imageX = this.Width * position / this.Width;
            // Width * position / Width comes back to position for any positive width, and
            // subtracting half the image width centers it: position 100 with a 50-pixel image
            // draws from x 75.
            graphics.DrawImage(foreImage, imageX - foreWidth / 2, 1);

            // draw the frame
            framePen = new Pen(AppSettings.BorderColor);
            // One less than the size, because DrawRectangle covers its right and bottom edges too.
            frame = new Rectangle(0, 0, this.Width - 1, this.Height - 1);
            graphics.DrawRectangle(framePen, frame);

            if (progress > 0)
            {
                // Converts pixels back to percent with integer division: on a 382-pixel bar,
                // SetProgress(33) stores 126 and this shows 32 %.
                graphics.DrawString(progress * 100 / this.Width + " %", this.Font, textBrush, this.Width / 2 - 10, 1);
            }
        }
    }
    
    // animation loop run on the animation thread
    private void Animate()
    {
        if (this.DesignMode)
        {
            return;
        }

        while (running)
        {
            if (this.IsDisposed)
            {
                return;
            }

            if (showPercent)
            {
                if (position < progress)
                {
                    position++;
                }
            }
            else
            {
                if (movingForward)
                {
                    // Moves three pixels per step with at least a 10 ms pause, so one pass across
                    // a 382-pixel bar takes about 128 steps, at least 1.28 s.
                    position += 3;
                }
                else
                {
                    position -= 3;
                }

                // Clamps and reverses at either end, so position never leaves the range 0 to
                // Width.
                if (position >= this.Width)
                {
                    position = this.Width;
                    movingForward = false;
                }
                else if (position <= 0)
                {
                    position = 0;
                    movingForward = true;
                }
            }

            try
            {
                if (!this.IsDisposed && this.IsHandleCreated)
                {
                    // Rechecked right before the blocking Invoke, so a Stop that cleared the flag
                    // ends the loop instead of queuing another repaint.
                    if (!running)
                    {
                        return;
                    }
                    // Invoke waits until the UI thread has repainted, which paces the loop along
                    // with the sleep.
                    this.Invoke(new MethodInvoker(Refresh));
                }
            }
            catch
            {
                // Disposal or loss of the handle between the check and the Invoke throws here, and
                // the loop then ends quietly.
                return;
            }

            System.Threading.Thread.Sleep(10);
        }
    }

    // sets the progress in percent
    public void SetProgress(int percent)
    {
        // Uses the current Width, so a later resize leaves the stored pixel value unchanged.
        progress = percent * this.Width / 100;
    }

    // stops the progress bar animation
    public void Stop()
    {
        try
        {
            running = false;
            // Waits for the loop to see running as false and exit. If Start was never called,
            // animationThread is null, and the resulting exception is swallowed.
            if (this.animationThread.IsAlive)
            {
                this.animationThread.Join();
            }
        }
        catch (Exception ex)
        {
            MessageForm.SwallowException(ex);
        }
    }

    protected override void Dispose(bool disposing)
    {
        // Lets the animation loop end at its next check of running.
        running = false;
        if (disposing && (components != null))
        {
            components.Dispose();
        }
        base.Dispose(disposing);
    }
    #region Component Designer generated code

    /// <summary> 
    /// Required method for Designer support - do not modify 
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
        SuspendLayout();
        // 
        // DProgressBar
        // 
        AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
        DoubleBuffered = true;
        Name = "DProgressBar";
        Size = new System.Drawing.Size(439, 19);
        ResumeLayout(false);
    }
    #endregion

}
