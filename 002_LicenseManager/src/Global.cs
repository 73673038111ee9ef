using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
namespace LicenseManager
{
	/// <summary>
	/// Summary description for Global.
	/// </summary>
	internal class Global
	{
		public Global()
		{
		}

		/// <summary>
		/// Its level comes from the LicenseManagerTracer switch in application configuration.
		/// </summary>
		public static TraceSwitch LicMgrTrace=new TraceSwitch("LicenseManagerTracer","");

		/// <summary>
		/// The folder of the licence files: appSettings LicenseDirectory where it is set, else the
		/// system folder.
		/// </summary>
		public static string LicenseDirectory
		{
			get
			{
				return System.Configuration.ConfigurationManager.AppSettings["LicenseDirectory"] ?? System.Environment.SystemDirectory;
			}
		}

		/// <summary>
		/// Makes a form a fixed dialog of the given client size, with an OK button at its bottom
		/// right that closes it with DialogResult.OK.
		/// </summary>
		public static Button MakeDialog(Form dialog, string title, Size clientSize)
		{
			Button okButton=new Button();
			okButton.Text="OK";
			okButton.DialogResult=DialogResult.OK;
			okButton.Location=new Point(clientSize.Width-87,clientSize.Height-34);
			dialog.Controls.Add(okButton);
			dialog.AcceptButton=okButton;
			dialog.ClientSize=clientSize;
			dialog.FormBorderStyle=FormBorderStyle.FixedDialog;
			dialog.MaximizeBox=false;
			dialog.MinimizeBox=false;
			dialog.StartPosition=FormStartPosition.CenterParent;
			dialog.Text=title;
			return okButton;
		}
	}
}
