using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

/// <summary>Answers modal dialogs as a user would: types into the file name box and clicks a button.</summary>
static class Dialogs
{
	static readonly Queue<string[]> answers = new Queue<string[]>();
	static readonly Timer timer = new Timer { Interval = 50 };
	static Form answered;

	static Dialogs() => timer.Tick += (sender, e) =>
	{
		var dialog = Application.OpenForms[Application.OpenForms.Count - 1];
		if (!dialog.Modal || dialog == answered) return;
		answered = dialog;
		var reply = answers.Dequeue();
		if (answers.Count == 0) timer.Stop();
		dialog.Controls.OfType<ComboBox>().First(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text = reply[1];
		dialog.Controls.OfType<Button>().First(b => b.Text == reply[0]).PerformClick();
	};

	/// <summary>Queues the answer to the next modal dialog that opens.</summary>
	public static void Answer(string button, string text)
	{
		answered = null;
		answers.Enqueue(new[] { button, text });
		timer.Start();
	}
}
