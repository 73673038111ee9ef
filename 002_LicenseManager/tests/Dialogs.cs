using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

// The forms share one UI thread's worth of state, so the tests run one at a time.
[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]

namespace LicenseManager.Tests
{
	/// <summary>
	/// Answers the modal boxes that a click opens, as a user would, and records what they said.
	/// </summary>
	internal static class Dialogs
	{
		/// <summary>
		/// Runs the action. Each modal box it opens is recorded, a message box by its message and any
		/// other dialog by its type name, then closed with OK; answer first gets each dialog that is
		/// not a message box.
		/// </summary>
		public static List<string> Answer(Action action, Action<Form> answer = null)
		{
			List<string> seen = new List<string>();
			using (Timer timer = new Timer())
			{
				timer.Interval = 20;
				timer.Tick += delegate
				{
					foreach (Form box in new List<Form>(System.Linq.Enumerable.OfType<Form>(Application.OpenForms)))
					{
						if (!box.Modal || !box.Visible)
						{
							continue;
						}
						FieldInfo message = box.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic);
						seen.Add(message != null ? (string)message.GetValue(box) : box.GetType().Name);
						if (message == null && answer != null)
						{
							answer(box);
						}
						box.DialogResult = DialogResult.OK;
					}
				};
				timer.Start();
				action();
			}
			return seen;
		}

		/// <summary>
		/// A control or value that the form keeps in a private field.
		/// </summary>
		public static T Field<T>(object owner, string name)
		{
			return (T)owner.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(owner);
		}

		/// <summary>
		/// Makes the working folder one whose "licenses" folder, the test configuration's licence
		/// folder, holds the named test licence files.
		/// </summary>
		public static void UseLicenses(params string[] files)
		{
			string folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
			Directory.CreateDirectory(Path.Combine(folder, "licenses"));
			foreach (string file in files)
			{
				File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "licenses", file), Path.Combine(folder, "licenses", file));
			}
			Directory.SetCurrentDirectory(folder);
		}

		public static readonly string[] AllLicenses = { "sti01.dat", "sti02.dat", "sti03.dat", "sti04.dat" };
	}
}
