/*
 * A dialog that tells the user how to reach the vendor. It has a read-only box holding the
 * computer ID, which the caller sets through ComputerID before showing the dialog.
 */
using System.Drawing;
using System.Windows.Forms;

namespace LicenseManager
{
	/// <summary>
	/// Tells how to reach the vendor, with the computer ID to quote.
	/// </summary>
	internal class ContactUs : System.Windows.Forms.Form
	{
		private TextBox computerIdTextBox;

		public ContactUs()
		{
			Label info=new Label();
			info.Text="To register by hand, or for help with your license, contact your vendor through http://www.vendor.example/ and quote this Computer ID:";
			info.Location=new Point(12,12);
			info.Size=new Size(336,48);
			computerIdTextBox=new TextBox();
			// Read-only, so the ID can be selected and copied but not edited.
			computerIdTextBox.ReadOnly=true;
			computerIdTextBox.Location=new Point(12,64);
			computerIdTextBox.Size=new Size(336,20);
			this.Controls.AddRange(new Control[] { info,computerIdTextBox });
			Global.MakeDialog(this,"Contact Us",new Size(360,130));
		}

		public string ComputerID
		{
			get { return computerIdTextBox.Text; }
			set { computerIdTextBox.Text=value; }
		}
	}
}
