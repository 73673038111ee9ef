using System.Drawing;
using System.Windows.Forms;

namespace LicenseManager
{
	/// <summary>
	/// The contact details a product is registered with.
	/// </summary>
	public class ContactInfo : System.Windows.Forms.UserControl
	{
		private TextBox firstNameTextBox;
		private TextBox lastNameTextBox;
		private TextBox companyTextBox;
		private TextBox emailTextBox;
		private TextBox telTextBox;

		public ContactInfo()
		{
			firstNameTextBox=AddField("First Name:",0);
			lastNameTextBox=AddField("Last Name:",1);
			companyTextBox=AddField("Company:",2);
			emailTextBox=AddField("Email:",3);
			telTextBox=AddField("Tel:",4);
			this.Size=new Size(328,176);
		}

		private TextBox AddField(string caption, int row)
		{
			Label label=new Label();
			label.Text=caption;
			label.Location=new Point(0,8+row*32);
			label.Size=new Size(100,20);
			TextBox textBox=new TextBox();
			textBox.Location=new Point(112,8+row*32);
			textBox.Size=new Size(184,20);
			textBox.TabIndex=row;
			this.Controls.Add(label);
			this.Controls.Add(textBox);
			return textBox;
		}

		public string FirstName { get { return firstNameTextBox.Text; } set { firstNameTextBox.Text=value; } }
		public string LastName { get { return lastNameTextBox.Text; } set { lastNameTextBox.Text=value; } }
		public string Company { get { return companyTextBox.Text; } set { companyTextBox.Text=value; } }
		public string Email { get { return emailTextBox.Text; } set { emailTextBox.Text=value; } }
		public string Tel { get { return telTextBox.Text; } set { telTextBox.Text=value; } }

		/// <summary>
		/// True when the fields meet the rules the licence form checks before it registers: a first
		/// name of 3 characters or more, a last name and company of 2 or more, and an email of 6 or
		/// more.
		/// </summary>
		public bool IsValid
		{
			get
			{
				return FirstName.Length>=3 && LastName.Length>=2 && Company.Length>=2 && Email.Length>=6;
			}
		}
	}
}
