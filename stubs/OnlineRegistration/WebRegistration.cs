// Stand-in for the client of the vendor's registration web service. The vendor's licence server
// can't be had, so this client contacts no address and the server it stands for refuses every
// registration.
namespace LicenseManager.OnlineRegistration
{
	/// <summary>
	/// What the registration server answers.
	/// </summary>
	public class PasswordGenerationResult
	{
		public bool Result;
		public string UnlockPassword;
		public string Message;
	}

	public class WebRegistration
	{
		private static PasswordGenerationResult Refused()
		{
			PasswordGenerationResult result = new PasswordGenerationResult();
			result.Result = false;
			result.UnlockPassword = string.Empty;
			result.Message = "The registration server refused the registration.";
			return result;
		}

		public PasswordGenerationResult RegisterOnline(string firstName, string lastName, string company, string email, string tel,
			string serialNumber, string computerId, string partNumber, string comment, string version)
		{
			return Refused();
		}

		public PasswordGenerationResult RegisterOnline2(string firstName, string lastName, string company, string email, string tel,
			string address, string city, string state, string zip, string country,
			string serialNumber, string computerId, string partNumber, string comment, string version,
			bool demoExtension, bool upgrade, bool automatic)
		{
			return Refused();
		}
	}
}
