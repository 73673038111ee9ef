/*
 * Each test copies the chosen licence files into a fresh working folder, opens a wizard and clicks
 * Next through its public btnNext. It reads the current step's private controls by field name
 * through the panel's first child. The tests cover product preselection, the license number and
 * user information checks that toggle Next, the online option per product, manual and online
 * Finish failures, Back keeping entries, and an empty folder.
 */
using System;
using System.Windows.Forms;
using Xunit;

namespace LicenseManager.Tests
{
	/// <summary>
	/// Drives the registration wizard, as Program starts it without /classic, step by step.
	/// </summary>
	public class WizardTests : IDisposable
	{
		private RegistrationWizard wizard;

		private void Open(params string[] licenses)
		{
			Dialogs.UseLicenses(licenses);
			wizard = new RegistrationWizard();
			wizard.Show();
		}

		public void Dispose()
		{
			wizard.Dispose();
		}

		private StepControl Step
		{
			// The panel holds only the shown step's control, since showStep clears it before
			// adding one.
			get { return (StepControl)Dialogs.Field<Panel>(wizard, "pnlStep").Controls[0]; }
		}

		private T Control<T>(string name)
		{
			return Dialogs.Field<T>(Step, name);
		}

		/// <summary>
		/// One click by default. Next(3) from the first step reaches the unlock step of a manual
		/// registration.
		/// </summary>
		private void Next(int steps = 1)
		{
			for (int i = 0; i < steps; i++)
			{
				wizard.btnNext.PerformClick();
			}
		}

		[Fact]
		public void TheFirstProductIsPreselectedWhenNoneIsNamed()
		{
			Open(Dialogs.AllLicenses);

			Assert.Equal("Mixer", ((LicenseRecord)Control<ComboBox>("comboBox1").SelectedItem).ProductName);
			Assert.Equal("Mixer is not registered.", Control<Label>("lblStatusString").Text);
			Assert.Equal("License Registration: Mixer", wizard.Text);
		}

		[Fact]
		public void TheLicenseNumberMustCarryTheProductsPrefix()
		{
			Open(Dialogs.AllLicenses);
			Next();

			Assert.IsType<RegistrationModeSelectionControl>(Step);
			Assert.True(Control<RadioButton>("rbManual").Checked);
			Assert.True(Control<RadioButton>("rbOnline").Enabled);
			TextBox license = Control<TextBox>("txtLicense");
			Assert.Equal("1014455000", license.Text);
			Assert.True(wizard.btnNext.Enabled);

			// Suite's serial and a six-character serial both set an error and disable Next.
			foreach (string wrong in new[] { "3001234000", "101445" })
			{
				license.Text = wrong;
				Assert.NotEqual(string.Empty, Control<ErrorProvider>("errorProvider1").GetError(license));
				Assert.False(wizard.btnNext.Enabled);
			}
			license.Text = "1019999";
			Assert.Equal(string.Empty, Control<ErrorProvider>("errorProvider1").GetError(license));
			Assert.True(wizard.btnNext.Enabled);
		}

		[Fact]
		public void OnlineIsDisabledWhereTheProductsFileDisablesIt()
		{
			Open(Dialogs.AllLicenses);
			// Picks the third product in the list, whose licence file turns online registration
			// off.
			Control<ComboBox>("comboBox1").SelectedIndex = 2;
			Next();

			Assert.False(Control<RadioButton>("rbOnline").Enabled);
		}

		[Fact]
		public void UserInformationNeedsTwoCharactersAndAnEmailAddress()
		{
			Open(Dialogs.AllLicenses);
			Next(2);

			Assert.IsType<UserInfoStepControl>(Step);
			TextBox firstName = Control<TextBox>("txtFirstName");
			TextBox email = Control<TextBox>("txtEmail");
			Assert.Equal("Alice", firstName.Text);
			Assert.Equal("alice@example.com", email.Text);
			Assert.True(wizard.btnNext.Enabled);

			firstName.Text = "J";
			Assert.False(wizard.btnNext.Enabled);
			firstName.Text = "Jo";
			Assert.True(wizard.btnNext.Enabled);
			email.Text = "jo@example";
			Assert.False(wizard.btnNext.Enabled);
			email.Text = "jo@example.com";
			Assert.True(wizard.btnNext.Enabled);
			// The edits reach the wizard's shared LicenseInfo, the object that finish later
			// registers with.
			Assert.Equal("Jo", wizard.LicenseInfo.UserInfo.FirstName);
		}

		[Fact]
		public void TheUnlockStepShowsTheLicenseAndFinishIsRefused()
		{
			Open(Dialogs.AllLicenses);
			Next(3);

			Assert.IsType<UnlockStepControl>(Step);
			Assert.True(Control<TextBox>("txtLicense").ReadOnly && Control<TextBox>("txtComputerID").ReadOnly);
			Assert.Equal("1014455000", Control<TextBox>("txtLicense").Text);
			Assert.Equal(wizard.SelectedProduct.LicenseInfo.ComputerId, Control<TextBox>("txtComputerID").Text);
			Assert.Equal("Finish", wizard.btnNext.Text);

			Control<TextBox>("txtUnlockCode").Text = "ABCDE-12345";
			Assert.Equal("ABCDE-12345", wizard.UnlockCode);
			// Finish on a manual registration with a wrong code shows one error box, and the
			// wizard stays visible.
			Assert.Equal(new[] { "The unlock code was refused." }, Dialogs.Answer(() => Next()));
			Assert.True(wizard.Visible);
		}

		[Fact]
		public void OnlineRegistrationFinishesAfterUserInformationWithTheServersRefusal()
		{
			Open(Dialogs.AllLicenses);
			Next();
			Control<RadioButton>("rbOnline").Checked = true;
			Assert.False(wizard.ManualActivation);
			// Online mode makes user information the last step, so this second Next lands on a
			// page whose button reads Finish.
			Next();

			Assert.Equal("Finish", wizard.btnNext.Text);
			// The server's refusal comes back as a single box.
			Assert.StartsWith("Unable to register online.\nThe registration server refused", Assert.Single(Dialogs.Answer(() => Next())));
		}

		[Fact]
		public void BackKeepsTheValuesEntered()
		{
			Open(Dialogs.AllLicenses);
			Next();
			Control<TextBox>("txtLicense").Text = "1019999";
			Next();
			// Back is private, so it is clicked through its field.
			Dialogs.Field<Button>(wizard, "btnBack").PerformClick();

			Assert.IsType<RegistrationModeSelectionControl>(Step);
			Assert.Equal("1019999", Control<TextBox>("txtLicense").Text);
			// The mode step is not last in manual mode, so the button reads Next again.
			Assert.Equal("Next >", wizard.btnNext.Text);
		}

		[Fact]
		public void WithNoProductFoundNextClosesTheWizard()
		{
			// An empty licence folder leaves no product, so Next closes the wizard.
			Open();

			Assert.Equal("No product license was found on this computer.", Control<Label>("lblStatusString").Text);
			Assert.Equal("Close", wizard.btnNext.Text);
			Next();
			Assert.False(wizard.Visible);
		}
	}
}
