using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace SamplesCS.Tests
{
	/// <summary>
	/// Drives a program's form as a user would: reads and sets its controls, calls its handlers and
	/// answers the modal windows (message boxes and dialogs) that open meanwhile.
	/// </summary>
	internal static class Ui
	{
		private const BindingFlags All = BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic;

		public static T Get<T>(object owner, string name)
		{
			for (Type t = owner.GetType(); t != null; t = t.BaseType) {
				FieldInfo f = t.GetField(name, All | BindingFlags.DeclaredOnly);
				if (f != null) return (T)f.GetValue(owner);
				PropertyInfo p = t.GetProperty(name, All | BindingFlags.DeclaredOnly);
				if (p != null) return (T)p.GetValue(owner);
			}
			throw new MissingMemberException(owner.GetType().Name, name);
		}

		public static string Text(object owner, string control) => Get<Control>(owner, control).Text;

		public static void Type(object owner, string control, string text) => Get<Control>(owner, control).Text = text;

		/// <summary>Calls a handler (sender null, EventArgs.Empty) or any other method by name.</summary>
		public static object Call(object owner, string method, params object[] args)
		{
			MethodInfo m = null;
			for (Type t = owner.GetType(); t != null && m == null; t = t.BaseType)
				m = t.GetMethods(All | BindingFlags.DeclaredOnly).FirstOrDefault(x => x.Name == method
					&& (args.Length == 0 || x.GetParameters().Length == args.Length));
			if (m == null) throw new MissingMethodException(owner.GetType().Name, method);
			if (args.Length == 0 && m.GetParameters().Length == 2)
				args = new object[] { null, EventArgs.Empty };
			try {
				return m.Invoke(owner, args);
			} catch (TargetInvocationException e) {
				throw e.InnerException;
			}
		}

		/// <summary>
		/// Runs an action. Each modal window that opens meanwhile goes, in order, to the next answer;
		/// a message box left without one is closed with OK, any other window with Cancel. Returns
		/// the texts of the message boxes.
		/// </summary>
		public static List<string> Run(Action action, params Action<Form>[] answers)
		{
			var messages = new List<string>();
			var seen = new HashSet<Form>();
			var queue = new Queue<Action<Form>>(answers);
			var timer = new Timer { Interval = 20 };
			timer.Tick += (s, e) => {
				Form modal = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Modal && f.Visible && !seen.Contains(f));
				if (modal == null) return;
				seen.Add(modal);
				bool isMessage = modal.GetType().Name.Contains("MessageBox");
				if (isMessage) messages.Add(Get<string>(modal, "msgbox_text"));
				if (queue.Count > 0) queue.Dequeue()(modal);
				else modal.DialogResult = isMessage ? DialogResult.OK : DialogResult.Cancel;
			};
			timer.Start();
			try {
				action();
			} finally {
				timer.Dispose();
			}
			return messages;
		}

		public static Action<Form> Answer(DialogResult result) => f => f.DialogResult = result;

		/// <summary>Types a path into an open file dialog and presses its Open/Save button.</summary>
		public static Action<Form> ChooseFile(string path) => f => {
			object dialog = Get<object>(f, "owner");
			Get<ComboBox>(dialog, "fileNameComboBox").Text = path;
			Call(dialog, "OnClickOpenSaveButton");
		};

		/// <summary>Shows the form and lets it handle its Load event.</summary>
		public static T Open<T>(T form) where T : Form
		{
			form.Show();
			Application.DoEvents();
			return form;
		}

		/// <summary>
		/// Shows the form, stops its timer if it names one (a test calls the tick itself) and
		/// connects it to the board by number, which must show no message.
		/// </summary>
		public static T Connect<T>(T form, Board board, string timer = null) where T : Form
		{
			Open(form);
			if (timer != null) Get<Timer>(form, timer).Enabled = false;
			Type(form, "textNumber", board.Number.ToString());
			Xunit.Assert.Empty(Run(() => Call(form, "Connect_Click")));
			return form;
		}
	}

	/// <summary>
	/// One simulated board for a test: a fresh board number, and the TWB_INPUT and TWB_TRACE files
	/// that the stand-in reads and writes.
	/// </summary>
	internal sealed class Board : IDisposable
	{
		private static int s_next = 100;
		public readonly int Number = s_next++;
		private readonly string m_dir = Path.Combine(Path.GetTempPath(), "twb-" + Guid.NewGuid().ToString("N"));

		public Board(string inputs = "")
		{
			Directory.CreateDirectory(m_dir);
			Input(inputs);
			Environment.SetEnvironmentVariable("TWB_INPUT", Path.Combine(m_dir, "input.txt"));
			Environment.SetEnvironmentVariable("TWB_TRACE", Path.Combine(m_dir, "trace.txt"));
		}

		public string Dir => m_dir;

		public void Input(string inputs) => File.WriteAllText(Path.Combine(m_dir, "input.txt"), inputs);

		/// <summary>The trace lines of the calls with this name, each without its name.</summary>
		public List<string> Calls(string name)
		{
			string path = Path.Combine(m_dir, "trace.txt");
			if (!File.Exists(path)) return new List<string>();
			return File.ReadAllLines(path).Where(l => l.StartsWith(name + " ")).Select(l => l.Substring(name.Length + 1)).ToList();
		}

		public void ClearTrace() => File.Delete(Path.Combine(m_dir, "trace.txt"));

		public void Dispose()
		{
			Environment.SetEnvironmentVariable("TWB_INPUT", null);
			Environment.SetEnvironmentVariable("TWB_TRACE", null);
			Directory.Delete(m_dir, true);
		}
	}
}
