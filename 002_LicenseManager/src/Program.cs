using System;
using System.Windows.Forms;

namespace LicenseManager
{
	internal static class Program
	{
		/// <summary>
		/// With the single argument /classic, opens the classic licence form; otherwise the
		/// registration wizard, which reads the first argument as the product to preselect.
		/// </summary>
		[STAThread]
		static void Main(string[] args)
		{
			if (args.Length==1 && args[0]=="/classic")
			{
				Application.Run(new Form1());
			}
			else
			{
				Application.Run(new RegistrationWizard());
			}
		}
	}
}
