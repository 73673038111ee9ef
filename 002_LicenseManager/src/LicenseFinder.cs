/*
 * Collects once, at construction, the paths of files matching a wildcard pattern in one directory.
 */
using System.IO;
namespace LicenseManager
{
	/// <summary>
	/// Finds license files in a directory.
	/// </summary>
	internal class LicenseFinder
	{
		private string [] filesFound;

		public LicenseFinder(string SearchDirectory, string FilenamePattern)
		{

			if (Directory.Exists(SearchDirectory))
			{
				this.filesFound=Directory.GetFiles(SearchDirectory,FilenamePattern);
			}
			else
			{
				// A missing directory throws here rather than giving an empty list.
				throw new FileNotFoundException(SearchDirectory);
			}

		}

		public string[] FilesFound
		{
			get
			{
				return this.filesFound;
			}
		}
	}
}
