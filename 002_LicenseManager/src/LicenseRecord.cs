namespace LicenseManager
{
	/// <summary>
	/// One licence file found on the machine.
	/// </summary>
	public class LicenseRecord
	{
		private Licensing licenseInfo;

		public LicenseRecord(string licenseFile)
		{
			this.licenseInfo=new Licensing(licenseFile);
		}

		public Licensing LicenseInfo
		{
			get
			{
				return this.licenseInfo;
			}
		}

		public string ProductName
		{
			get
			{
				return this.licenseInfo.ProductName;
			}
		}
	}
}
