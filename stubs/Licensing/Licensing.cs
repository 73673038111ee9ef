// Stand-in for the vendor's licensing library, which can't be had. It reads one sti*.dat licence
// file in a plain format of its own: "Name=Value" lines (ProductName, PartNumber,
// SerialNumberPrefix, SerialNumber, FirstName, LastName, Company, Email, Tel, UseReg2,
// ActivationOnLineEnabled, IsExpirable, ExpirationDate); '#' starts a comment.
// The licence check stays in force: nothing read from a file makes a product licensed or its demo
// unlocked, and License(...) refuses every unlock code.
using System;
using System.Collections.Generic;
using System.IO;
using System.Security.Cryptography;
using System.Text;

/// <summary>
/// One product's licence, as its licence file holds it.
/// </summary>
public class Licensing
{
	private readonly Dictionary<string, string> values = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

	public Licensing(string licenseFile)
	{
		foreach (string line in File.ReadAllLines(licenseFile))
		{
			int equals = line.IndexOf('=');
			if (!line.TrimStart().StartsWith("#") && equals > 0)
			{
				values[line.Substring(0, equals).Trim()] = line.Substring(equals + 1).Trim();
			}
		}
	}

	private string Value(string name)
	{
		string value;
		return values.TryGetValue(name, out value) ? value : string.Empty;
	}

	public string ProductName { get { return Value("ProductName"); } }
	public string PartNumber { get { return Value("PartNumber"); } }
	public string SerialNumberPrefix { get { return Value("SerialNumberPrefix"); } }
	public string SerialNumber { get { return Value("SerialNumber"); } }
	public string FirstName { get { return Value("FirstName"); } }
	public string LastName { get { return Value("LastName"); } }
	public string Company { get { return Value("Company"); } }
	public string Email { get { return Value("Email"); } }
	public string Tel { get { return Value("Tel"); } }
	public bool UseReg2 { get { return Value("UseReg2") == "true"; } }
	public bool ActivationOnLineEnabled { get { return Value("ActivationOnLineEnabled") == "true"; } }
	public bool IsExpirable { get { return Value("IsExpirable") == "true"; } }

	public DateTime ExpirationDate
	{
		get { return IsExpirable ? DateTime.Parse(Value("ExpirationDate"), System.Globalization.CultureInfo.InvariantCulture) : DateTime.MaxValue; }
	}

	/// <summary>
	/// The registered user's first and last name.
	/// </summary>
	public string UserName { get { return (FirstName + " " + LastName).Trim(); } }

	/// <summary>
	/// Identifies this machine: the same on every call.
	/// </summary>
	public string ComputerId
	{
		get
		{
			string machine = Environment.MachineName + "|" + Environment.ProcessorCount + "|" + Environment.OSVersion.VersionString;
			using (SHA1 sha = SHA1.Create())
			{
				string hex = BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(machine))).Replace("-", "");
				return hex.Substring(0, 4) + "-" + hex.Substring(4, 4) + "-" + hex.Substring(8, 4) + "-" + hex.Substring(12, 4);
			}
		}
	}

	/// <summary>
	/// Never read from the file: no product is licensed here.
	/// </summary>
	public bool Licensed { get { return false; } }

	/// <summary>
	/// Never read from the file: no demo is unlocked here.
	/// </summary>
	public bool DemoUnlocked { get { return false; } }

	/// <summary>
	/// Activates the product with an unlock code. This stand-in has no key to check it against, so
	/// it refuses every code.
	/// </summary>
	public void License(string serialNumber, string unlockCode, UserInfo userInfo, bool demoExtension)
	{
		throw new InvalidOperationException("The unlock code was refused.");
	}
}

/// <summary>
/// The user a product is registered to.
/// </summary>
public class UserInfo : System.ComponentModel.INotifyPropertyChanged
{
	private readonly Dictionary<string, string> values = new Dictionary<string, string>();

	public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;

	private string Get(string name)
	{
		string value;
		return values.TryGetValue(name, out value) ? value : string.Empty;
	}

	private void Set(string name, string value)
	{
		if (Get(name) != value)
		{
			values[name] = value;
			if (PropertyChanged != null)
			{
				PropertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(name));
			}
		}
	}

	public string FirstName { get { return Get("FirstName"); } set { Set("FirstName", value); } }
	public string LastName { get { return Get("LastName"); } set { Set("LastName", value); } }
	public string Company { get { return Get("Company"); } set { Set("Company", value); } }
	public string Email { get { return Get("Email"); } set { Set("Email", value); } }
	public string Tel { get { return Get("Tel"); } set { Set("Tel", value); } }
}
