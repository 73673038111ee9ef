using System;
using System.Collections;
namespace LicenseManager
{
	/// <summary>
	/// The licence files found, a record each, in file name order. Flavours of one product are
	/// separate files that share its product name and differ by serial number prefix; products
	/// unlocked together (a bundle and its breakouts) share one serial number prefix.
	/// </summary>
	public class LicensesCollection
	{
		private ArrayList records=new ArrayList();

		public LicensesCollection(string [] files)
		{
			string [] sorted=(string [])files.Clone();
			Array.Sort(sorted,StringComparer.Ordinal);
			foreach (string file in sorted)
			{
				records.Add(new LicenseRecord(file));
			}
		}

		/// <summary>
		/// The records, with only the first of each product name where unique is true.
		/// </summary>
		public LicenseRecord [] GetRecords(bool unique)
		{
			ArrayList result=new ArrayList();
			ArrayList names=new ArrayList();
			foreach (LicenseRecord record in records)
			{
				if (!unique || !names.Contains(record.ProductName))
				{
					names.Add(record.ProductName);
					result.Add(record);
				}
			}
			return (LicenseRecord [])result.ToArray(typeof(LicenseRecord));
		}

		public string [] ProductNames(bool unique)
		{
			return Array.ConvertAll(GetRecords(unique),delegate(LicenseRecord record) { return record.ProductName; });
		}

		/// <summary>
		/// The first record of the product, or null.
		/// </summary>
		public LicenseRecord GetLicenseByProduct(string productName)
		{
			foreach (LicenseRecord record in records)
			{
				if (record.ProductName==productName)
				{
					return record;
				}
			}
			return null;
		}

		/// <summary>
		/// The record of the same product whose serial number prefix the serial number starts with,
		/// or null.
		/// </summary>
		public LicenseRecord GetFlavourRecord(LicenseRecord record, string serialNumber)
		{
			if (record==null || serialNumber==null)
			{
				return null;
			}
			foreach (LicenseRecord flavour in records)
			{
				string prefix=flavour.LicenseInfo.SerialNumberPrefix;
				if (flavour.ProductName==record.ProductName && prefix.Length>0 && serialNumber.StartsWith(prefix))
				{
					return flavour;
				}
			}
			return null;
		}

		/// <summary>
		/// The other products' records that are unlocked together with this one: those with the same
		/// serial number prefix. Empty when there are none.
		/// </summary>
		public LicenseRecord [] GetLicenseBreakouts(LicenseRecord record)
		{
			ArrayList breakouts=new ArrayList();
			foreach (LicenseRecord other in records)
			{
				if (other.ProductName!=record.ProductName && other.LicenseInfo.SerialNumberPrefix==record.LicenseInfo.SerialNumberPrefix)
				{
					breakouts.Add(other);
				}
			}
			return (LicenseRecord [])breakouts.ToArray(typeof(LicenseRecord));
		}
	}
}
