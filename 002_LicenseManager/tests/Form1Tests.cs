/*
 * Each test gets a fresh working folder holding all four test licence files and an open classic
 * form, and reads the form's private controls by field name. Dialogs.Answer answers the modal
 * boxes that menu clicks open and returns what each box said. The tests check serial validation,
 * manual and online unlock failures, the failed-attempt limit and the Help menu.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Xunit;

namespace LicenseManager.Tests
{
	/// <summary>
	/// Drives the classic licence form, as Program starts it with /classic, through its menus and
	/// fields.
	/// </summary>
	public class Form1Tests : IDisposable
	{
		private readonly Form1 form;

		public Form1Tests()
		{
			Dialogs.UseLicenses(Dialogs.AllLicenses);
			form = new Form1();
			form.Show();
		}

		public void Dispose()
		{
			form.Dispose();
			// Takes the quit messages that Application.Exit leaves, so the next test's boxes stay up:
			// one for each call, and the third failed attempt calls it twice (once more from the
			// form's Closing handler).
			Application.DoEvents();
			Application.DoEvents();
		}

		private T Field<T>(string name)
		{
			return Dialogs.Field<T>(form, name);
		}

		private void Pick(string product)
		{
			Field<ComboBox>("licensesCombo").SelectedItem = product;
		}

		private List<string> UnlockManually(string unlockCode)
		{
			// menuItem4 opens ManualEntryForm. The answer delegate types the code into its second
			// control, the text box, before Dialogs closes the box with OK.
			return Dialogs.Answer(Field<MenuItem>("menuItem4").PerformClick, delegate(Form box)
			{
				Assert.IsType<ManualEntryForm>(box);
				box.Controls[1].Text = unlockCode;
			});
		}

		[Fact]
		public void PickingAProductFillsItsFieldsFromItsFile()
		{
			Assert.Equal("Test Vendor License Manager", form.Text);
			// Four files yield three names because two of the files are flavours sharing the Mixer
			// product name.
			Assert.Equal(new object[] { "Mixer", "Suite", "Viewer" }, System.Linq.Enumerable.Cast<object>(Field<ComboBox>("licensesCombo").Items));

			Pick("Suite");

			Assert.Equal("3001234000", Field<TextBox>("serialNumberTextBox").Text);
			ContactInfo contact = Field<ContactInfo>("contactInfo1");
			Assert.Equal(new[] { "Bob", "Keller", "Works", "bob@example.org", "555 0199" },
				new[] { contact.FirstName, contact.LastName, contact.Company, contact.Email, contact.Tel });
			// The expected ID is whatever Licensing reads from the same file, sti03.dat, rather
			// than a literal.
			Assert.Equal(new Licensing(@"licenses/sti03.dat").ComputerId, Field<TextBox>("ComputerIdTextbox").Text);
			Assert.False(Field<CheckBox>("isLicensedCheckBox").Checked);
		}

		[Fact]
		public void ASerialNumberNeedsTheProductsPrefixAndSevenCharacters()
		{
			Pick("Mixer");
			TextBox serial = Field<TextBox>("serialNumberTextBox");
			ErrorProvider errors = Field<ErrorProvider>("errorProvider1");
			MenuItem unlock = Field<MenuItem>("UnlockMenu");
			Assert.True(unlock.Enabled);

			// The first serial is Suite's and the second has only six characters. Each must set an
			// error and disable Unlock.
			foreach (string wrong in new[] { "3001234000", "101445" })
			{
				serial.Text = wrong;
				Assert.NotEqual(string.Empty, errors.GetError(serial));
				Assert.False(unlock.Enabled);
			}

			serial.Text = "1014455";
			Assert.Equal(string.Empty, errors.GetError(serial));
			Assert.True(unlock.Enabled);
		}

		[Fact]
		public void ManualActivationIsRefusedAndNeedsTheContactFields()
		{
			Pick("Mixer");

			Assert.Equal(new[] { "ManualEntryForm", "License Activation Failed" }, UnlockManually("ABCDE-12345"));

			// Before this the contact fields passed and activation itself was refused. A
			// two-letter first name fails the three-character rule, so this attempt stops before
			// activation.
			Field<ContactInfo>("contactInfo1").FirstName = "Al";
			Assert.Equal(new[] { "ManualEntryForm", "Name Required." }, UnlockManually("ABCDE-12345"));
		}

		[Fact]
		public void OnlineRegistrationNeedsAProductAndShowsTheServersRefusal()
		{
			MenuItem online = Field<MenuItem>("menuItem3");
			// With no product picked, the online item only shows a message box.
			Assert.Equal(new[] { "You must pick a license first" }, Dialogs.Answer(online.PerformClick));

			Pick("Suite");
			List<string> seen = Dialogs.Answer(online.PerformClick);

			Assert.StartsWith("Unable to register online.\nThe registration server refused", Assert.Single(seen));
		}

		[Fact]
		public void TheThirdFailedAttemptClosesTheProgram()
		{
			Pick("Mixer");
			UnlockManually("ABCDE-12345");
			// Two refused attempts come first, so the third reaches the limit.
			UnlockManually("ABCDE-12345");

			List<string> seen = UnlockManually("ABCDE-12345");

			Assert.StartsWith("Too many failed attempts.", seen[seen.Count - 1]);
			// The form closes itself after the last message.
			Assert.False(form.Visible);
		}

		[Fact]
		public void HelpShowsTheComputerIdAndTheAboutBoxAndExitCloses()
		{
			Pick("Mixer");
			string computerId = null;
			Dialogs.Answer(Field<MenuItem>("menuItem2").PerformClick, delegate(Form box)
			{
				computerId = ((ContactUs)box).ComputerID;
			});
			Assert.Equal(Field<TextBox>("ComputerIdTextbox").Text, computerId);
			string about = null;
			Assert.Equal(new[] { "AboutBox" }, Dialogs.Answer(Field<MenuItem>("AboutMenuItem").PerformClick, delegate(Form box)
			{
				// Controls[0] is the About box's only label.
				about = box.Controls[0].Text;
			}));
			Assert.Equal("License Manager\nVersion 1.0.0\nExample Vendor", about);

			Field<MenuItem>("ExitMenuItem").PerformClick();
			Assert.False(form.Visible);
		}
	}
}
