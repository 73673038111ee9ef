using System;
using System.Windows.Forms;

namespace LicenseManager
{
	internal static class Program
	{
		/// <summary>
		/// With the single argument /classic, opens the classic licence form.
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
				// The registration wizard is not there yet.
				Application.Run(new Form1());
			}
		}
	}
}
