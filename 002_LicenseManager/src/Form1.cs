using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.IO;
using System.Configuration;
using System.Text;

namespace LicenseManager
{
	/// <summary>
	/// Summary description for Form1.
	/// </summary>
	internal class Form1 : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.MainMenu mainMenu1;
		private System.Windows.Forms.MenuItem FileMenuItem;
		private System.Windows.Forms.MenuItem ExitMenuItem;
		private System.Windows.Forms.MenuItem menuItem1;
		private System.Windows.Forms.MenuItem menuItem3;
		private System.Windows.Forms.MenuItem menuItem4;
		private System.Windows.Forms.Button LicenseButton;
		private System.Windows.Forms.TextBox unlockCodeTextBox;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.Label label5;
		private System.Windows.Forms.MenuItem UnlockMenu;
		private System.Windows.Forms.CheckBox isUpgradeCheckBox;
		private System.Windows.Forms.MenuItem menuItem2;
		private System.Windows.Forms.MenuItem AboutMenuItem;
		private int registrationFailedCount=0;
		private LicenseFinder finder;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.ComboBox licensesCombo;
		private System.Windows.Forms.CheckBox isLicensedCheckBox;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.TextBox ComputerIdTextbox;
		private System.Windows.Forms.GroupBox Licensing;
		private LicensesCollection licenses;
		private System.Windows.Forms.GroupBox groupBox2;
		private ContactInfo contactInfo1;
		private System.Windows.Forms.TextBox serialNumberTextBox;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Button HELPButton;
		private System.Windows.Forms.ErrorProvider errorProvider1;
		private LicenseRecord currentLicense;
		private bool exiting;

		public Form1()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
			System.Configuration.AppSettingsReader configurationAppSettings = new System.Configuration.AppSettingsReader();
			this.groupBox1 = new System.Windows.Forms.GroupBox();
			this.isUpgradeCheckBox = new System.Windows.Forms.CheckBox();
			this.ComputerIdTextbox = new System.Windows.Forms.TextBox();
			this.label2 = new System.Windows.Forms.Label();
			this.isLicensedCheckBox = new System.Windows.Forms.CheckBox();
			this.licensesCombo = new System.Windows.Forms.ComboBox();
			this.label1 = new System.Windows.Forms.Label();
			this.Licensing = new System.Windows.Forms.GroupBox();
			this.groupBox2 = new System.Windows.Forms.GroupBox();
			this.contactInfo1 = new LicenseManager.ContactInfo();
			this.serialNumberTextBox = new System.Windows.Forms.TextBox();
			this.label3 = new System.Windows.Forms.Label();
			this.HELPButton = new System.Windows.Forms.Button();
			this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
			this.mainMenu1 = new System.Windows.Forms.MainMenu(this.components);
			this.FileMenuItem = new System.Windows.Forms.MenuItem();
			this.ExitMenuItem = new System.Windows.Forms.MenuItem();
			this.UnlockMenu = new System.Windows.Forms.MenuItem();
			this.menuItem3 = new System.Windows.Forms.MenuItem();
			this.menuItem4 = new System.Windows.Forms.MenuItem();
			this.menuItem1 = new System.Windows.Forms.MenuItem();
			this.menuItem2 = new System.Windows.Forms.MenuItem();
			this.AboutMenuItem = new System.Windows.Forms.MenuItem();
			this.LicenseButton = new System.Windows.Forms.Button();
			this.unlockCodeTextBox = new System.Windows.Forms.TextBox();
			this.label4 = new System.Windows.Forms.Label();
			this.label5 = new System.Windows.Forms.Label();
			this.groupBox1.SuspendLayout();
			this.groupBox2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
			this.SuspendLayout();
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.isUpgradeCheckBox);
			this.groupBox1.Controls.Add(this.ComputerIdTextbox);
			this.groupBox1.Controls.Add(this.label2);
			this.groupBox1.Controls.Add(this.isLicensedCheckBox);
			this.groupBox1.Controls.Add(this.licensesCombo);
			this.groupBox1.Controls.Add(this.label1);
			this.groupBox1.Location = new System.Drawing.Point(8, 8);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(376, 152);
			this.groupBox1.TabIndex = 0;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Licenses Found";
			// 
			// isUpgradeCheckBox
			// 
			this.isUpgradeCheckBox.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.isUpgradeCheckBox.Location = new System.Drawing.Point(16, 120);
			this.isUpgradeCheckBox.Name = "isUpgradeCheckBox";
			this.isUpgradeCheckBox.Size = new System.Drawing.Size(136, 24);
			this.isUpgradeCheckBox.TabIndex = 2;
			this.isUpgradeCheckBox.Text = "Upgrade this license:";
			this.isUpgradeCheckBox.Visible = false;
			this.isUpgradeCheckBox.CheckedChanged += new System.EventHandler(this.isUpgradeCheckBox_CheckedChanged);
			// 
			// ComputerIdTextbox
			// 
			this.ComputerIdTextbox.Location = new System.Drawing.Point(112, 88);
			this.ComputerIdTextbox.Name = "ComputerIdTextbox";
			this.ComputerIdTextbox.ReadOnly = true;
			this.ComputerIdTextbox.Size = new System.Drawing.Size(240, 20);
			this.ComputerIdTextbox.TabIndex = 2;
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(16, 88);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(80, 23);
			this.label2.TabIndex = 3;
			this.label2.Text = "Computer ID: ";
			// 
			// isLicensedCheckBox
			// 
			this.isLicensedCheckBox.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.isLicensedCheckBox.Enabled = false;
			this.isLicensedCheckBox.Location = new System.Drawing.Point(16, 56);
			this.isLicensedCheckBox.Name = "isLicensedCheckBox";
			this.isLicensedCheckBox.Size = new System.Drawing.Size(112, 24);
			this.isLicensedCheckBox.TabIndex = 1;
			this.isLicensedCheckBox.Text = "Licensed: ";
			this.isLicensedCheckBox.CheckStateChanged += new System.EventHandler(this.isLicensedCheckBox_CheckStateChanged);
			// 
			// licensesCombo
			// 
			this.licensesCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.licensesCombo.Location = new System.Drawing.Point(112, 32);
			this.licensesCombo.MaxDropDownItems = 10;
			this.licensesCombo.Name = "licensesCombo";
			this.licensesCombo.Size = new System.Drawing.Size(240, 21);
			this.licensesCombo.TabIndex = 0;
			this.licensesCombo.SelectedIndexChanged += new System.EventHandler(this.licensesCombo_SelectedIndexChanged);
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(16, 32);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(96, 23);
			this.label1.TabIndex = 0;
			this.label1.Text = "License: ";
			// 
			// Licensing
			// 
			this.Licensing.Location = new System.Drawing.Point(8, 144);
			this.Licensing.Name = "Licensing";
			this.Licensing.Size = new System.Drawing.Size(408, 88);
			this.Licensing.TabIndex = 1;
			this.Licensing.TabStop = false;
			this.Licensing.Text = "groupBox2";
			// 
			// groupBox2
			// 
			this.groupBox2.Controls.Add(this.contactInfo1);
			this.groupBox2.Controls.Add(this.serialNumberTextBox);
			this.groupBox2.Controls.Add(this.label3);
			this.groupBox2.Location = new System.Drawing.Point(8, 168);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(376, 232);
			this.groupBox2.TabIndex = 1;
			this.groupBox2.TabStop = false;
			this.groupBox2.Text = "Licensing";
			// 
			// contactInfo1
			// 
			this.contactInfo1.Company = "";
			this.contactInfo1.Email = "";
			this.contactInfo1.Enabled = false;
			this.contactInfo1.FirstName = "";
			this.contactInfo1.LastName = "";
			this.contactInfo1.Location = new System.Drawing.Point(16, 48);
			this.contactInfo1.Name = "contactInfo1";
			this.contactInfo1.Size = new System.Drawing.Size(328, 176);
			this.contactInfo1.TabIndex = 1;
			this.contactInfo1.Tel = "";
			// 
			// serialNumberTextBox
			// 
			this.serialNumberTextBox.Enabled = false;
			this.serialNumberTextBox.Location = new System.Drawing.Point(128, 24);
			this.serialNumberTextBox.Name = "serialNumberTextBox";
			this.serialNumberTextBox.Size = new System.Drawing.Size(184, 20);
			this.serialNumberTextBox.TabIndex = 0;
			this.serialNumberTextBox.TextChanged += new System.EventHandler(this.serialNumberTextBox_TextChanged);
			this.serialNumberTextBox.Validating += new System.ComponentModel.CancelEventHandler(this.serialNumberTextBox_Validating);
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(16, 24);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(100, 23);
			this.label3.TabIndex = 0;
			this.label3.Text = "Serial Number: ";
			// 
			// HELPButton
			// 
			this.HELPButton.Location = new System.Drawing.Point(320, 440);
			this.HELPButton.Name = "HELPButton";
			this.HELPButton.Size = new System.Drawing.Size(64, 23);
			this.HELPButton.TabIndex = 4;
			this.HELPButton.Text = "Help";
			this.HELPButton.Visible = false;
			this.HELPButton.Click += new System.EventHandler(this.HELPButton_Click);
			// 
			// errorProvider1
			// 
			this.errorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink;
			this.errorProvider1.ContainerControl = this;
			// 
			// mainMenu1
			// 
			this.mainMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					  this.FileMenuItem,
																					  this.UnlockMenu,
																					  this.menuItem1});
			// 
			// FileMenuItem
			// 
			this.FileMenuItem.Index = 0;
			this.FileMenuItem.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																						 this.ExitMenuItem});
			this.FileMenuItem.Text = "&File";
			// 
			// ExitMenuItem
			// 
			this.ExitMenuItem.Index = 0;
			this.ExitMenuItem.Text = "E&xit";
			this.ExitMenuItem.Click += new System.EventHandler(this.ExitMenuItem_Click);
			// 
			// UnlockMenu
			// 
			this.UnlockMenu.Index = 1;
			this.UnlockMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					   this.menuItem3,
																					   this.menuItem4});
			this.UnlockMenu.Text = "Unlock and Register";
			// 
			// menuItem3
			// 
			this.menuItem3.Index = 0;
			this.menuItem3.Text = "Automatic via Internet";
			this.menuItem3.Click += new System.EventHandler(this.UnlockOnlineButton_Click);
			// 
			// menuItem4
			// 
			this.menuItem4.Index = 1;
			this.menuItem4.Text = "Manually";
			this.menuItem4.Click += new System.EventHandler(this.menuItem4_Click);
			// 
			// menuItem1
			// 
			this.menuItem1.Index = 2;
			this.menuItem1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					  this.menuItem2,
																					  this.AboutMenuItem});
			this.menuItem1.Text = "Help";
			// 
			// menuItem2
			// 
			this.menuItem2.Index = 0;
			this.menuItem2.Text = "Contact Us";
			this.menuItem2.Click += new System.EventHandler(this.HELPButton_Click);
			// 
			// AboutMenuItem
			// 
			this.AboutMenuItem.Index = 1;
			this.AboutMenuItem.Text = "About";
			this.AboutMenuItem.Click += new System.EventHandler(this.AboutMenuItem_Click);
			// 
			// LicenseButton
			// 
			this.LicenseButton.Enabled = false;
			this.LicenseButton.Location = new System.Drawing.Point(248, 440);
			this.LicenseButton.Name = "LicenseButton";
			this.LicenseButton.Size = new System.Drawing.Size(64, 23);
			this.LicenseButton.TabIndex = 4;
			this.LicenseButton.Text = "Register";
			this.LicenseButton.Visible = false;
			this.LicenseButton.Click += new System.EventHandler(this.LicenseButton_Click);
			// 
			// unlockCodeTextBox
			// 
			this.unlockCodeTextBox.Location = new System.Drawing.Point(88, 440);
			this.unlockCodeTextBox.Name = "unlockCodeTextBox";
			this.unlockCodeTextBox.Size = new System.Drawing.Size(128, 20);
			this.unlockCodeTextBox.TabIndex = 3;
			this.unlockCodeTextBox.Visible = false;
			this.unlockCodeTextBox.Validating += new System.ComponentModel.CancelEventHandler(this.unlockCodeTextBox_Validating);
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(8, 440);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(80, 23);
			this.label4.TabIndex = 2;
			this.label4.Text = "Unlock Code:";
			this.label4.Visible = false;
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(8, 408);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(376, 23);
			this.label5.TabIndex = 5;
			this.label5.Text = "Now open the \"Unlock and Register menu\" to register the software.";
			// 
			// Form1
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(408, 505);
			this.Controls.Add(this.label5);
			this.Controls.Add(this.groupBox2);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.LicenseButton);
			this.Controls.Add(this.unlockCodeTextBox);
			this.Controls.Add(this.label4);
			this.Controls.Add(this.HELPButton);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MaximumSize = new System.Drawing.Size(450, 550);
			this.Menu = this.mainMenu1;
			this.MinimumSize = new System.Drawing.Size(400, 550);
			this.Name = "Form1";
			this.Padding = new System.Windows.Forms.Padding(5);
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = ((string)(configurationAppSettings.GetValue("CompanyName", typeof(string))));
			this.Closing += new System.ComponentModel.CancelEventHandler(this.Form1_Closing);
			this.Load += new System.EventHandler(this.Form1_Load);
			this.groupBox1.ResumeLayout(false);
			this.groupBox1.PerformLayout();
			this.groupBox2.ResumeLayout(false);
			this.groupBox2.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion


		private void Form1_Load(object sender, System.EventArgs e)
		{
			finder=new LicenseFinder(Global.LicenseDirectory,"sti*.dat");
			licenses=new LicensesCollection(finder.FilesFound);
			string [] productNames=licenses.ProductNames(true);
			if (productNames!=null && productNames.Length>0)
			{
				licensesCombo.Items.AddRange(licenses.ProductNames(true));
				licensesCombo_SelectedIndexChanged(licensesCombo,System.EventArgs.Empty);
			}
			this.Text+=" License Manager";
		}

		private void licensesCombo_SelectedIndexChanged(object sender, System.EventArgs e)
		{
#if DEBUG
			System.Diagnostics.Trace.WriteLineIf(Global.LicMgrTrace.TraceError,"in licensesCombo_SelectedIndexChanged");
#endif
			currentLicense=licenses.GetLicenseByProduct(licensesCombo.Text);
			if (currentLicense!=null)
			{
				serialNumberTextBox.Enabled=true;
#if DEBUG
				System.Diagnostics.Trace.WriteLineIf(Global.LicMgrTrace.TraceInfo,"Found a License.");
#endif
				isLicensedCheckBox.Checked=currentLicense.LicenseInfo.Licensed;
				isUpgradeCheckBox.Checked=false;
				isUpgradeCheckBox.Visible=false;
				serialNumberTextBox.Text=currentLicense.LicenseInfo.SerialNumber;
				if (!currentLicense.LicenseInfo.UserName.Equals(String.Empty))
				{
					string [] names=currentLicense.LicenseInfo.UserName.Split(' ');
					contactInfo1.FirstName=names[0];
					contactInfo1.LastName=names.Length>1 ? names[1] : String.Empty;
				}
				else
				{
					contactInfo1.FirstName=String.Empty;
					contactInfo1.LastName=String.Empty;
				}
				contactInfo1.Company=currentLicense.LicenseInfo.Company;
				contactInfo1.Email=currentLicense.LicenseInfo.Email;
				contactInfo1.Tel=currentLicense.LicenseInfo.Tel;
				
				if ( !currentLicense.LicenseInfo.Licensed )
				{
					ComputerIdTextbox.Text=currentLicense.LicenseInfo.ComputerId;
					
				}
				else //Already Licensed disable the UI
				{
					if (currentLicense.LicenseInfo.UseReg2)
					{
						isUpgradeCheckBox.Visible=true;
						ComputerIdTextbox.Text="N/A Licensed Already";
					}
					else
					{
						ComputerIdTextbox.Text="N/A Licensed Already";
						LicenseButton.Enabled=false;
					}
				}
			}
			else
			{
				UnlockMenu.Enabled=false;
			}
#if DEBUG
			System.Diagnostics.Trace.WriteLineIf(Global.LicMgrTrace.TraceInfo,"END of: licensesCombo_SelectedIndexChanged");
#endif
		}
		private void ensureAllFieldsPresent()
		{
			if (this.serialNumberTextBox.Text.Length<7)
			{
				throw new Exception("Serial number invalid.");
			}
			if (this.contactInfo1.FirstName.Length<3)
			{
				throw new Exception("Name Required.");
			}
			if (this.contactInfo1.LastName.Length<2)
			{
				throw new Exception("Last Name Required.");
			}
			if (this.contactInfo1.Company.Length<2)
			{
				throw new Exception("Company Required.");
			}
			if (this.contactInfo1.Email.Length<6)
			{
				throw new Exception("Email required.");
			}
		}

		private void UnlockOnlineButton_Click(object sender, System.EventArgs e)
		{
			this.Size=this.MinimumSize;
			if (licensesCombo.Text==null || licensesCombo.Text.Equals(String.Empty))
			{
				MessageBox.Show("You must pick a license first");
				return;
			}
			Exception exc=null;
			try //for registration attempt
			{
				ensureAllFieldsPresent();
				this.Cursor=Cursors.WaitCursor;
				currentLicense=licenses.GetLicenseByProduct(licensesCombo.Text);
						
				OnlineRegistration.WebRegistration webreg=new OnlineRegistration.WebRegistration();
				OnlineRegistration.PasswordGenerationResult  retval=null;
					
					
				string partNumber=currentLicense.LicenseInfo.PartNumber;
					
				if (this.serialNumberTextBox.Text.StartsWith("102") && currentLicense.LicenseInfo.PartNumber.EndsWith("101"))
				{
					partNumber="41292102";
				}

				StringBuilder sb=new StringBuilder();
				sb.Append("About to register with following credentials:");
				sb.AppendFormat("\n\tFirst Name: {0}",contactInfo1.FirstName);
				sb.AppendFormat("\n\tLast Name: {0}",contactInfo1.LastName);
				sb.AppendFormat("\n\tCompany: {0}",contactInfo1.Company);
				sb.AppendFormat("\n\tEmail: {0}",contactInfo1.Email);
				sb.AppendFormat("\n\tTel: {0}",contactInfo1.Tel);
				sb.AppendFormat("\n\tSerial: {0}",this.serialNumberTextBox.Text);
				sb.AppendFormat("\n\tComputer Id: {0}",this.ComputerIdTextbox.Text);
				sb.AppendFormat("\n\tPart Number: {0}",partNumber);
				sb.AppendFormat("\n\tVersion: {0}","v1");
				
					
				if (!currentLicense.LicenseInfo.UseReg2)
				{
					retval=webreg.RegisterOnline(contactInfo1.FirstName,contactInfo1.LastName,contactInfo1.Company
						,contactInfo1.Email,contactInfo1.Tel
						,this.serialNumberTextBox.Text,this.ComputerIdTextbox.Text,partNumber,"","v1");
				}
				else
				{
					retval=webreg.RegisterOnline2(contactInfo1.FirstName,contactInfo1.LastName,contactInfo1.Company
						,contactInfo1.Email,contactInfo1.Tel,string.Empty,string.Empty,string.Empty,string.Empty,string.Empty
						,this.serialNumberTextBox.Text,this.ComputerIdTextbox.Text,partNumber
						,"Automatic registration using LicenseManager","v1", false,isUpgradeCheckBox.Checked,true );

				}
				if (retval==null)
				{
					MessageBox.Show("Registration Failed. No response detected.");
					return;
				}
				if (retval.Result) //SUCCESS
				{
					unlockCodeTextBox.Text=retval.UnlockPassword;
					LicenseButton_Click(null,System.EventArgs.Empty);
					this.unlockCodeTextBox.Text=string.Empty;
				}
				else 
				{
					exc=new Exception(String.Format("Unable to register online.\n{0}",retval.Message));
				}
			}
			catch (Exception registerException)
			{
				exc=registerException;
			}
			finally
			{
				this.Cursor=Cursors.Default;
				if (exc!=null)
				{
					registrationFailedCount++;
					MessageBox.Show(exc.Message,this.Text,MessageBoxButtons.OK);
				}
				exitAppIfHack();
				
			}
		}

		internal void LicenseButton_Click(object sender, System.EventArgs e)
		{
			if (currentLicense==null)
			{
				licensesCombo_SelectedIndexChanged(licensesCombo,System.EventArgs.Empty);
			}
			if (currentLicense!=null)
			{
				try
				{
					ensureAllFieldsPresent();
					ArrayList productsRegistered=new ArrayList();
					if (activateLicense(currentLicense))
					{
						productsRegistered.Add(currentLicense.LicenseInfo.ProductName);
						//try breakouts if any
						LicenseRecord [] breakouts=licenses.GetLicenseBreakouts(currentLicense);
						foreach (LicenseRecord brkout in breakouts)
						{
							if (!brkout.LicenseInfo.Licensed)
							{
								if ( activateLicense(brkout) )
								{
									productsRegistered.Add(brkout.LicenseInfo.ProductName);
								}
							}
						}
					}
					if (productsRegistered.Count>0)
					{
						licensesCombo_SelectedIndexChanged(licensesCombo,System.EventArgs.Empty); //refresh form
						unlockCodeTextBox.Text=string.Empty;
						StringBuilder sb=new StringBuilder();
						sb.Append("Congratulations! you have successfully registered the following product(s):\n");
						foreach (string temp in productsRegistered)
						{
							sb.AppendFormat("\n\t{0}",temp);
						}
						sb.Append("\n\nPlease visit http://www.vendor.example/ and sign-up for the newsletter so that you can receive valuable information and updates for your software.");
						sb.Append("\n\nThank you for your support, and for choosing our Products.");
						
						MessageBox.Show(sb.ToString(),this.Text,MessageBoxButtons.OK);
					}
					else if (currentLicense.LicenseInfo.DemoUnlocked)  //extension worked. 
					{
						licensesCombo_SelectedIndexChanged(licensesCombo,System.EventArgs.Empty); //refresh form
						unlockCodeTextBox.Text=string.Empty;
						StringBuilder sb=new StringBuilder();
						sb.Append("Congratulations! you have successfully extended the demo period the following product(s):\n");
						sb.AppendFormat("\n{0}",currentLicense.LicenseInfo.ProductName);
						sb.Append("\n\nPlease enjoy your evaluation and visit http://www.vendor.example/ when you're ready to purchase.");
						
						MessageBox.Show(sb.ToString(),this.Text,MessageBoxButtons.OK);
											
					}
					else //no product or breakouts were registered.
					{
						throw new Exception("License Activation Failed");
					}
				}
				catch (Exception exc)
				{
					registrationFailedCount++;
					MessageBox.Show(exc.Message,this.Text,MessageBoxButtons.OK);
				}
				exitAppIfHack();
			}
		}

		private bool activateLicense(LicenseRecord TheLicense)
		{
			if ( TheLicense==null )
			{
				throw new ArgumentNullException("TheLicense");
			}

			bool retval;
			try
			{
				Licensing lic=TheLicense.LicenseInfo;
				string sn=this.serialNumberTextBox.Text;
				string uc=this.unlockCodeTextBox.Text;
				UserInfo linfo=new UserInfo();
				linfo.Company=contactInfo1.Company;
				linfo.FirstName=contactInfo1.FirstName;
				linfo.LastName=contactInfo1.LastName;
				linfo.Email=contactInfo1.Email;
				linfo.Tel=contactInfo1.Tel;

				lic.License(sn,uc,linfo,false);
				retval=TheLicense.LicenseInfo.Licensed;
			}
			catch (Exception)
			{
				retval=false;
			}
			return retval;
		}

		private void unlockCodeTextBox_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if (this.unlockCodeTextBox.Text!=string.Empty && this.unlockCodeTextBox.Text.Length>=5 && this.contactInfo1.IsValid)
			{
				this.LicenseButton.Enabled=true;
				errorProvider1.SetError(this.unlockCodeTextBox,string.Empty);
			}
			else
			{
				this.LicenseButton.Enabled=false;
				errorProvider1.SetError(this.unlockCodeTextBox,"Invalid Unlock Code");	
			}
		}

		private void isLicensedCheckBox_CheckStateChanged(object sender, System.EventArgs e)
		{
			UnlockMenu.Enabled=!this.isLicensedCheckBox.Checked;
		}

		private void HELPButton_Click(object sender, System.EventArgs e)
		{
			using (ContactUs us=new ContactUs())
			{
				us.ShowInTaskbar=false;
				us.ComputerID=this.ComputerIdTextbox.Text;
				us.ShowDialog();
			}
		}

		private void serialNumberTextBox_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if (!serialNumberTextBox.Text.Equals(string.Empty) && serialNumberTextBox.Text.Length>=7 && currentLicense!=null 
				&& currentLicense.LicenseInfo!=null && currentLicense.LicenseInfo.SerialNumberPrefix!=null && 
				!currentLicense.LicenseInfo.SerialNumberPrefix.Equals(string.Empty)	&& serialNumberTextBox.Text.StartsWith(currentLicense.LicenseInfo.SerialNumberPrefix))
			{
				errorProvider1.SetError(this.serialNumberTextBox,string.Empty);
				e.Cancel=false;
			}
			else
			{
				errorProvider1.SetError(this.serialNumberTextBox,"Invalid Serial Number");	
				contactInfo1.Enabled=false;
				UnlockMenu.Enabled=false;
				e.Cancel=true;
				
			}
		}
		private void exitAppIfHack()
		{
			if (registrationFailedCount>=3)
			{
				MessageBox.Show("Too many failed attempts. The application will now close. Please contact your vendor for more information"
					,this.Text,MessageBoxButtons.OK);
				Application.Exit();					
			}
		}
		private void ExitMenuItem_Click(object sender, System.EventArgs e)
		{
			foreach (Control ctrl in this.Controls)
			{
				deactivateControlsIn(ctrl.Controls);
			}
			// Application.Exit closes this form, whose Closing handler comes back here. Mono's
			// Application.Exit has no guard against that, so without this one it recurses until
			// the stack overflows.
			if (exiting)
			{
				return;
			}
			exiting=true;
			Application.Exit();
		}

		private void deactivateControlsIn(Control.ControlCollection controls)
		{
			foreach (Control ctrl in controls)
			{
				ctrl.CausesValidation=false;
				if (ctrl.Controls!=null && ctrl.Controls.Count>0)
				{
					deactivateControlsIn(ctrl.Controls);
				}
			}
		}


		private void menuItem4_Click(object sender, System.EventArgs e)
		{
			ManualEntryForm men=new ManualEntryForm();
			if (men.ShowDialog()==DialogResult.OK)
			{
				this.unlockCodeTextBox.Text=men.SerialNumber;
				LicenseButton_Click(this,System.EventArgs.Empty);
			}
		}

		private void serialNumberTextBox_TextChanged(object sender, System.EventArgs e)
		{
			//check if valid
			CancelEventArgs ev=new CancelEventArgs();		
			serialNumberTextBox_Validating(sender,ev);
			
			if (!isUpgradeCheckBox.Checked && !ev.Cancel)
			{
				UnlockMenu.Enabled=!currentLicense.LicenseInfo.Licensed;
				contactInfo1.Enabled=!currentLicense.LicenseInfo.Licensed;
			}
		}

		private void Form1_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			ExitMenuItem_Click(sender,EventArgs.Empty);
		}

		private void isUpgradeCheckBox_CheckedChanged(object sender, System.EventArgs e)
		{
			if (currentLicense!=null && currentLicense.LicenseInfo.Licensed && currentLicense.LicenseInfo.UseReg2)
			{
				this.UnlockMenu.Enabled=this.isUpgradeCheckBox.Checked;
				if (isUpgradeCheckBox.Checked)
				{
					ComputerIdTextbox.Text=currentLicense.LicenseInfo.ComputerId;
				}
				else
				{
					ComputerIdTextbox.Text="N/A Licensed Already";
				}
			}
		}

		private void AboutMenuItem_Click(object sender, System.EventArgs e)
		{
			AboutBox about=new AboutBox();
			about.ShowDialog();
		}
	}
}
