/*
 * Holds a serial number and a user record, and raises PropertyChanged with the property name when
 * the serial number takes a new value.
 */
using System.Xml.Serialization;
using System.ComponentModel;
namespace LicenseManager
{
	/// <summary>
	/// Summary description for LicenseInfo.
	/// </summary>
	public class LicenseInfo:INotifyPropertyChanged
	{
		
		private UserInfo m_userInfo=new UserInfo();

		public event PropertyChangedEventHandler PropertyChanged;

		public string SerialNumber
		{
			get
			{
				return this.m_serialNumber;
			}
			set
			{
				// Assigning the same value returns early, so listeners hear only real changes.
				if (m_serialNumber==value)
				{
					return;
				}
				this.m_serialNumber=value;
				OnPropertyChanged( new PropertyChangedEventArgs("SerialNumber"));
			}
		}

		public UserInfo UserInfo
		{
			get
			{
				return m_userInfo;
			}
		}

		protected void OnPropertyChanged(PropertyChangedEventArgs e)
		{
			if(PropertyChanged!=null)
			{
				PropertyChanged(this,e);
			}
		}

		private string m_serialNumber;
	}
}
