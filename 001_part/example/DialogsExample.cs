using System;
using System.Threading;
using System.Windows.Forms;

/// <summary>
/// Opens each dialog DTweak.Base offers, one after the other: message, question, error, exception
/// (with its bug report) and the wait form. Each stays until it is closed.
/// </summary>
static class DialogsExample
{
	[STAThread]
	static void Main()
	{
		Application.EnableVisualStyles();
		MessageForm.ShowMessage("A message from MessageForm.ShowMessage.", "Message");
		DialogResult answer = MessageForm.AskQuestion("MessageForm.AskQuestion: answer Yes or No.");
		MessageForm.ShowError("MessageForm.ShowError, answered " + answer + ".");
		try
		{
			throw new InvalidOperationException("An exception for MessageForm.ShowException.");
		}
		catch (Exception ex)
		{
			MessageForm.ShowException(ex);
		}
		WaitForm.ShowWaitForm("WaitForm.ShowWaitForm: working for five seconds...", () => Thread.Sleep(5000), null);
	}
}
