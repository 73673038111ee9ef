/*
 * Shows a small About dialog. Its single label lists the application's product name, version and
 * company on three lines, and Global.MakeDialog titles and sizes the form.
 */
using System.Drawing;
using System.Windows.Forms;

namespace LicenseManager
{
	/// <summary>
	/// The program's name, version and company.
	/// </summary>
	internal class AboutBox : System.Windows.Forms.Form
	{
		public AboutBox()
		{
			Label about=new Label();
			about.Text=string.Format("{0}\nVersion {1}\n{2}",Application.ProductName,Application.ProductVersion,Application.CompanyName);
			about.Location=new Point(12,12);
			about.Size=new Size(256,56);
			this.Controls.Add(about);
			Global.MakeDialog(this,"About",new Size(280,110));
		}
	}
}
