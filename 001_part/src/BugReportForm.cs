using System;
using System.Drawing;
using System.Windows.Forms;

/// <summary>
/// Borderless dialog that shows a failure: the message on top and the full exception text below,
/// with a Close link. MessageForm.ShowException opens it.
/// </summary>
public sealed class BugReportForm : BaseForm
{
	private System.ComponentModel.IContainer components;

	private Label messageLabel;

	private TextBox exceptionTextBox;

	private LinkLabel closeLink;

	protected override void Dispose(bool disposing)
	{
		if (disposing && components != null)
		{
			components.Dispose();
		}
		base.Dispose(disposing);
	}

	private void InitializeComponent()
	{
		messageLabel = new System.Windows.Forms.Label();
		exceptionTextBox = new System.Windows.Forms.TextBox();
		closeLink = new System.Windows.Forms.LinkLabel();
		FramePanel.SuspendLayout();
		((System.ComponentModel.ISupportInitialize)closeButton).BeginInit();
		((System.ComponentModel.ISupportInitialize)minimizeButton).BeginInit();
		((System.ComponentModel.ISupportInitialize)toTrayButton).BeginInit();
		((System.ComponentModel.ISupportInitialize)helpButton).BeginInit();
		base.SuspendLayout();
		CaptionLabel.Size = new System.Drawing.Size(518, 18);
		CaptionLabel.Text = "BugReportForm";
		FramePanel.Controls.Add(closeLink);
		FramePanel.Controls.Add(exceptionTextBox);
		FramePanel.Controls.Add(messageLabel);
		FramePanel.Size = new System.Drawing.Size(518, 260);
		messageLabel.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
		messageLabel.AutoEllipsis = true;
		messageLabel.Location = new System.Drawing.Point(11, 24);
		messageLabel.Name = "messageLabel";
		messageLabel.Size = new System.Drawing.Size(494, 30);
		messageLabel.TabIndex = 1;
		messageLabel.Text = "label1";
		messageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
		exceptionTextBox.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
		exceptionTextBox.Location = new System.Drawing.Point(11, 60);
		exceptionTextBox.Multiline = true;
		exceptionTextBox.Name = "exceptionTextBox";
		exceptionTextBox.ReadOnly = true;
		exceptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both;
		exceptionTextBox.Size = new System.Drawing.Size(494, 164);
		exceptionTextBox.TabIndex = 2;
		exceptionTextBox.WordWrap = false;
		closeLink.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
		closeLink.AutoSize = true;
		closeLink.Location = new System.Drawing.Point(240, 232);
		closeLink.Name = "closeLink";
		closeLink.Size = new System.Drawing.Size(33, 13);
		closeLink.TabIndex = 0;
		closeLink.TabStop = true;
		closeLink.Text = "Close";
		closeLink.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(CloseLink_LinkClicked);
		base.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
		base.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
		SetContentSize(new System.Drawing.Size(518, 260));
		base.Name = "BugReportForm";
		ShowIcon = false;
		ShowInTaskbar = false;
		Text = "BugReportForm";
		FramePanel.ResumeLayout(false);
		FramePanel.PerformLayout();
		((System.ComponentModel.ISupportInitialize)closeButton).EndInit();
		((System.ComponentModel.ISupportInitialize)minimizeButton).EndInit();
		((System.ComponentModel.ISupportInitialize)toTrayButton).EndInit();
		((System.ComponentModel.ISupportInitialize)helpButton).EndInit();
		base.ResumeLayout(false);
	}

	public BugReportForm(string caption, Exception exception, string message)
	{
		InitializeComponent();
		closeLink.LinkColor = AppSettings.LinkColor;
		minimizeButton.Visible = false;
		Text = caption;
		messageLabel.Text = message;
		exceptionTextBox.Text = exception.ToString();
	}

	private void CloseLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
	{
		Close();
	}
}
