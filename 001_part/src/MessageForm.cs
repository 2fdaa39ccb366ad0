/*
 * Shows a themed modal dialog for messages, errors, warnings and yes/no questions, and provides
 * logging helpers that append to the debug file under the data folder. Each static Show or Ask
 * method builds a new instance through the private constructor, fills the message label, sets the
 * caption and calls ShowDialog, while the link handlers set DialogResult and close. AskQuestion
 * swaps the OK link for Yes and No links and returns the dialog result. ShowException logs first
 * and then offers a bug report through the standard message box, swallowing any failure in either
 * step.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Runtime.CompilerServices;
using System.Security;
using System.Windows.Forms;

public sealed class MessageForm : BaseForm
{
	private IContainer components;

	private Label messageLabel;

	private LinkLabel okLink;

	private LinkLabel yesLink;

	private LinkLabel noLink;

	public static Form CurrentMessage;

	protected override void Dispose(bool disposing)
	{
		if (disposing && components != null)
		{
			components.Dispose();
		}
		base.Dispose(disposing);
	}

	/// <summary>
	/// Places the label and three links inside the base form's frame panel; Yes and No start
	/// hidden, OK is the accept control and No is the cancel control.
	/// </summary>
	private void InitializeComponent()
	{
		okLink = new System.Windows.Forms.LinkLabel();
		messageLabel = new System.Windows.Forms.Label();
		yesLink = new System.Windows.Forms.LinkLabel();
		noLink = new System.Windows.Forms.LinkLabel();
		FramePanel.SuspendLayout();
		((System.ComponentModel.ISupportInitialize)closeButton).BeginInit();
		((System.ComponentModel.ISupportInitialize)minimizeButton).BeginInit();
		((System.ComponentModel.ISupportInitialize)toTrayButton).BeginInit();
		((System.ComponentModel.ISupportInitialize)helpButton).BeginInit();
		base.SuspendLayout();
		CaptionLabel.Size = new System.Drawing.Size(691, 18);
		CaptionLabel.Text = "MessageForm";
		FramePanel.Controls.Add(noLink);
		FramePanel.Controls.Add(yesLink);
		FramePanel.Controls.Add(messageLabel);
		FramePanel.Controls.Add(okLink);
		FramePanel.Size = new System.Drawing.Size(518, 98);
		okLink.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
		okLink.AutoSize = true;
		okLink.Location = new System.Drawing.Point(248, 70);
		okLink.Name = "okLink";
		okLink.Size = new System.Drawing.Size(22, 13);
		okLink.TabIndex = 0;
		okLink.TabStop = true;
		okLink.Text = "OK";
		okLink.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(OkLink_LinkClicked);
		messageLabel.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
		messageLabel.AutoEllipsis = true;
		messageLabel.Location = new System.Drawing.Point(11, 20);
		messageLabel.Name = "messageLabel";
		messageLabel.Size = new System.Drawing.Size(494, 44);
		messageLabel.TabIndex = 1;
		messageLabel.Text = "label1";
		messageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
		yesLink.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
		yesLink.AutoSize = true;
		yesLink.Location = new System.Drawing.Point(217, 70);
		yesLink.Name = "yesLink";
		yesLink.Size = new System.Drawing.Size(25, 13);
		yesLink.TabIndex = 3;
		yesLink.TabStop = true;
		yesLink.Text = "Yes";
		yesLink.Visible = false;
		yesLink.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(YesLink_LinkClicked);
		noLink.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
		noLink.AutoSize = true;
		noLink.Location = new System.Drawing.Point(276, 70);
		noLink.Name = "noLink";
		noLink.Size = new System.Drawing.Size(21, 13);
		noLink.TabIndex = 4;
		noLink.TabStop = true;
		noLink.Text = "No";
		noLink.Visible = false;
		noLink.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(NoLink_LinkClicked);
		AcceptButton = okLink;
		base.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
		base.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
		CancelButton = noLink;
		SetContentSize(new System.Drawing.Size(518, 98));
		base.Name = "MessageForm";
		ShowIcon = false;
		ShowInTaskbar = false;
		Text = "MessageForm";
		base.Shown += new System.EventHandler(MessageForm_Shown);
		base.TextChanged += new System.EventHandler(MessageForm_TextChanged);
		FramePanel.ResumeLayout(false);
		FramePanel.PerformLayout();
		((System.ComponentModel.ISupportInitialize)closeButton).EndInit();
		((System.ComponentModel.ISupportInitialize)minimizeButton).EndInit();
		((System.ComponentModel.ISupportInitialize)toTrayButton).EndInit();
		((System.ComponentModel.ISupportInitialize)helpButton).EndInit();
		base.ResumeLayout(false);
	}

	private MessageForm()
	{
		InitializeComponent();
		// Lightens the palette background by 10 per channel, so 48,60,84 becomes 58,70,94;
		// Color.FromArgb throws if any channel goes past 255.
		BackColor = Color.FromArgb(AppSettings.BackgroundColor.R + 10, AppSettings.BackgroundColor.G + 10, AppSettings.BackgroundColor.B + 10);
		yesLink.LinkColor = (noLink.LinkColor = (okLink.LinkColor = AppSettings.LinkColor));
		minimizeButton.Visible = false;
	}

	private void OkLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
	{
		DialogResult = System.Windows.Forms.DialogResult.OK;
		Close();
	}

	public static void ShowMessage(string message, string caption)
	{
		// The message is set before the caption so that the TextChanged handler, fired by the
		// caption change, copies the message into the tooltip.
		MessageForm form = new MessageForm();
		form.messageLabel.Text = message;
		form.Text = caption;
		form.ShowDialog();
	}

	public static void ShowException(Exception exception)
	{
		try
		{
			LogException(exception);
		}
		catch
		{
		}
		try
		{
			BugReportForm bugReportForm = new BugReportForm(AppSettings.AppTitle, exception, exception.Message);
			// The bug report form is built before asking but shown only on Yes.
			if (System.Windows.Forms.MessageBox.Show(string.Format("{0}{1}Would you like to send a bug report?", exception.Message, System.Environment.NewLine), "DTweak Error", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Hand) == DialogResult.Yes)
			{
				bugReportForm.ShowDialog();
			}
		}
		catch
		{
		}
	}

	public static void LogException(Exception exception)
	{
		// Security exceptions are dropped without logging; anything else is written with its full
		// ToString text, including the stack trace.
		if (exception is SecurityException)
		{
			return;
		}
		WriteLog(exception.ToString());
	}

	public static void WriteLog(string message)
	{
		// Locking on the type object serializes writers in this process so appended entries do not
		// interleave; the folder is created on demand because the path helpers do not create it.
		lock (typeof(MessageForm))
		{
			if (!Directory.Exists(AppSettings.DataFolder))
			{
				Directory.CreateDirectory(AppSettings.DataFolder);
			}
			using (StreamWriter streamWriter = new StreamWriter(AppSettings.DebugFilePath(), true))
			{
				// Each entry is the current time, a line break, then the message between runs of
				// dashes.
				streamWriter.WriteLine(DateTime.Now + "\r\n--------------" + message + "------------------\r\n");
			}
		}
	}

	public static void ShowError(string message)
	{
		WriteLog(message);
		MessageForm form = new MessageForm();
		form.messageLabel.Text = message;
		form.Text = "Error";
		form.ShowDialog();
	}

	public static void ShowWarning(string message)
	{
		ShowWarningWithTaskbarOption(message, false);
	}

	public static void ShowWarningWithTaskbarOption(string message, bool showInTaskbar)
	{
		MessageForm form = new MessageForm();
		form.messageLabel.Text = message;
		form.Text = "Warning";
		form.ShowInTaskbar = showInTaskbar;
		WriteLog(message);
		form.ShowDialog();
	}

	/// <summary>
	/// Returns the DialogResult the form holds after ShowDialog returns, which the Yes and No links
	/// set before closing.
	/// </summary>
	public static DialogResult AskQuestion(string question)
	{
		MessageForm form = new MessageForm();
		form.messageLabel.Text = question;
		form.Text = "Question";
		form.yesLink.Visible = true;
		form.noLink.Visible = true;
		form.okLink.Visible = false;
		form.ShowDialog();
		return form.DialogResult;
	}

	private void YesLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
	{
		DialogResult = System.Windows.Forms.DialogResult.Yes;
		Close();
	}

	private void NoLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
	{
		DialogResult = System.Windows.Forms.DialogResult.No;
		Close();
	}

	private void MessageForm_TextChanged(object sender, System.EventArgs e)
	{
		// A new ToolTip is created on each caption change to show the full message, which the
		// label may cut short with an ellipsis.
		ToolTip toolTip = new ToolTip();
		toolTip.SetToolTip(messageLabel, messageLabel.Text);
	}

	private void MessageForm_Shown(object sender, System.EventArgs e)
	{
		// Brings the dialog to the foreground once it first appears.
		Activate();
	}

	public static void SwallowException(Exception exception)
	{
	}
}
