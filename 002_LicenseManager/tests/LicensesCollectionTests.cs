/*
 * Builds one collection from the four test licence files by absolute path. It checks how
 * GetRecords, GetLicenseByProduct, GetFlavourRecord and GetLicenseBreakouts group them, without
 * any form or working folder.
 */
using System;
using System.IO;
using Xunit;

namespace LicenseManager.Tests
{
	/// <summary>
	/// How the licence files found group into products, flavours and breakouts.
	/// </summary>
	public class LicensesCollectionTests
	{
		private readonly LicensesCollection licenses = new LicensesCollection(Array.ConvertAll(Dialogs.AllLicenses,
			file => Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "licenses", file)));

		[Fact]
		public void FlavoursShareTheirProductsNameAndTheSerialNumberPicksOne()
		{
			Assert.Equal(new[] { "Mixer", "Suite", "Viewer" }, licenses.ProductNames(true));
			Assert.Equal(3, licenses.GetRecords(true).Length);
			Assert.Null(licenses.GetLicenseByProduct("Lathe"));

			LicenseRecord mixer = licenses.GetLicenseByProduct("Mixer");
			Assert.Equal("7101", mixer.LicenseInfo.PartNumber);
			Assert.Equal("7102", licenses.GetFlavourRecord(mixer, "1027777000").LicenseInfo.PartNumber);
			// The flavour whose prefix the serial starts with wins. 1027777000 picks the 7102
			// file, 1019999 picks the first Mixer file, and Suite's serial matches neither.
			Assert.Same(mixer, licenses.GetFlavourRecord(mixer, "1019999"));
			Assert.Null(licenses.GetFlavourRecord(mixer, "3001234000"));
		}

		[Fact]
		public void BreakoutsAreTheOtherProductsUnderTheSamePrefix()
		{
			LicenseRecord suite = licenses.GetLicenseByProduct("Suite");
			Assert.Equal(new[] { licenses.GetLicenseByProduct("Viewer") }, licenses.GetLicenseBreakouts(suite));
			// No other product shares Mixer's prefix, so Mixer has no breakouts.
			Assert.Empty(licenses.GetLicenseBreakouts(licenses.GetLicenseByProduct("Mixer")));
		}
	}
}
