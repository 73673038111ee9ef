using System.Diagnostics;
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
	}
}
