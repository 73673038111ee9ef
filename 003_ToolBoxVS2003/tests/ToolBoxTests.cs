/*
 * Starts the tool as a separate process, under mono when running on Mono, in a new temporary
 * working folder. It waits up to a minute, returns the lines of the log the tool wrote there, and
 * deletes the folder. Tasks are passed as switches, /id with a file and a tab and /ud with a tab,
 * and one run can chain several. The last test instead calls Main in-process, so a timer can
 * dismiss the box that a bad argument raises.
 */
using System;
using System.Collections;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace ToolBoxVS2003.Tests
{
	/// <summary>
	/// Runs ToolboxVS2003.exe as a user would, in a scratch working folder, and reads its log.
	/// </summary>
	public class ToolBoxTests
	{
		// An assembly full of public controls.
		private static readonly string ControlsDll = typeof(Form).Assembly.Location;

		private static string[] Run(params string[] args)
		{
			string folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
			Directory.CreateDirectory(folder);
			string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ToolboxVS2003.exe");
			// Each argument is quoted so paths with spaces stay whole.
			string arguments = string.Join(" ", Array.ConvertAll(args, a => "\"" + a + "\""));
			bool mono = Type.GetType("Mono.Runtime") != null;
			ProcessStartInfo start = new ProcessStartInfo(mono ? "mono" : exe, mono ? "\"" + exe + "\" " + arguments : arguments);
			start.WorkingDirectory = folder;
			start.UseShellExecute = false;
			using (Process process = Process.Start(start))
			{
				Assert.True(process.WaitForExit(60000), "the tool did not finish");
			}
			string log = Path.Combine(folder, "AddAppToToolbox.log");
			// A run that wrote no log yields an empty array.
			string[] lines = File.Exists(log) ? File.ReadAllLines(log) : new string[0];
			Directory.Delete(folder, true);
			return lines;
		}

		[Fact]
		public void InstallCreatesTheTabAndAddsTheControls()
		{
			string[] log = Run("/id", ControlsDll, "MyTab");

			Assert.Equal(new[] {
				"New Task: Install " + ControlsDll + " to MyTab",
				"Command Line == Good",
				"Installing " + ControlsDll + " into tab MyTab",
				"Tab will be created",
				"Successfully added " + ControlsDll }, log);
		}

		[Fact]
		public void UninstallDeletesOnlyATabThatExists()
		{
			Assert.Contains("MyTab tab not found", Run("/ud", "MyTab"));

			// Installing first in the same run gives the uninstall a tab to find.
			string[] log = Run("/id", ControlsDll, "MyTab", "/ud", "MyTab");
			Assert.Contains("Tab has been found", log);
			Assert.Equal("MyTab deleted", log[log.Length - 1]);
		}

		[Fact]
		public void AFailedInstallIsLoggedAndTheNextTaskStillRuns()
		{
			string missing = Path.Combine(Path.GetTempPath(), "no-such-folder", "Controls.dll");

			// The install fails on the missing path, but the chained uninstall still runs and
			// writes the last line.
			string[] log = Run("/id", missing, "T", "/ud", "T");

			Assert.Contains(log, line => line.StartsWith("Exception while installing " + missing + ": "));
			Assert.DoesNotContain(log, line => line.StartsWith("Successfully added"));
			Assert.Equal("T deleted", log[log.Length - 1]);
		}

		[Fact]
		public void ABadArgumentAfterALoggedTaskStillWritesTheLog()
		{
			// An unknown switch, and a switch without its tab. Main runs in this process, so that the
			// box that reports the bad argument can be answered.
			string home = Directory.GetCurrentDirectory();
			foreach (string bad in new[] { "/x", "/u" })
			{
				string folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
				Directory.CreateDirectory(folder);
				// Main writes its log to the working folder, so the working folder is switched to
				// a fresh one here and restored afterwards.
				Directory.SetCurrentDirectory(folder);
				using (Timer timer = new Timer { Interval = 20 })
				{
					// Every tick closes each open form, which answers the bad-argument box.
					timer.Tick += delegate { foreach (Form box in new ArrayList(Application.OpenForms)) { box.DialogResult = DialogResult.OK; } };
					timer.Start();
					typeof(ToolBoxVS2003).GetMethod("Main", BindingFlags.Static | BindingFlags.NonPublic).Invoke(null, new object[] { new[] { "/id", ControlsDll, "T", bad } });
				}
				Directory.SetCurrentDirectory(home);

				// Only the first task's header is logged, yet the file is still written.
				Assert.Equal(new[] { "New Task: Install " + ControlsDll + " to T" }, File.ReadAllLines(Path.Combine(folder, "AddAppToToolbox.log")));
				Directory.Delete(folder, true);
			}
		}
	}
}
