/*
 * Builds the path of the local SQLite file inside a "Dalvitia" folder under the Personal folder.
 */
using System;
using System.IO;

namespace Pedigre
{
	public static class Constants
	{

		public static string DbFile
		{
			get
			{
				string folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Dalvitia");
				// Runs on every read and does nothing when the folder already exists.
				Directory.CreateDirectory(folder);
				return Path.Combine(folder, DatabaseName);
			}
		}
		public static string DatabaseName = "pedigrev2.sqlite";

	}
}
