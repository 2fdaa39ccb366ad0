/*
 * Keeps a process-wide list of localizable objects, tracks the current language name, and finds
 * language files in a Languages folder beside the running assembly. Changing the language walks
 * the list and asks each object to refresh its strings.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;

namespace Localizator {
	public static class Localizator {
		/// <summary>
		/// Calls RefreshStrings on each registered object in registration order; registering or
		/// unregistering from inside a refresh changes the list mid-loop and makes the foreach
		/// throw.
		/// </summary>
		public static void ChangeLanguage(string language) {
			foreach (var l in localizables) {
				l.RefreshStrings();
			}
		}

        /// <summary>
        /// Duplicates are allowed, and UnRegister removes only the first matching entry.
        /// </summary>
        static readonly List<ILocalizable> localizables;

		static Localizator() {
			localizables = new List<ILocalizable>();
			CurrentLanguage = "English";
		}

		public static void Register(ILocalizable localizable) {
			localizables.Add(localizable);
		}

		public static void UnRegister(ILocalizable localizable) {
			localizables.Remove(localizable);
		}

		/// <summary>
		/// Returns each .txt file name without its extension, so "German.txt" gives "German"; any
		/// error, such as a missing folder, gives an empty array.
		/// </summary>
		public static string[] GetAvailableLanguages() {
			try {
				var di = new DirectoryInfo(GetLanguageDir());
				var items = di.GetFiles("*.txt");
				var languages = new string[items.Length];
				for (var i = 0; i < items.Length; ++i) {
					languages[i] = items[i].Name;
					if (!String.IsNullOrEmpty(items[i].Extension))
						languages[i] = languages[i].Substring(0, languages[i].Length - items[i].Extension.Length);
				}
				return languages;
			} catch {
				return new string[0];
			}
		}

		public static string GetLanguageFile() {
			return GetLanguageDir() + @"\" + CurrentLanguage + ".txt";
		}

		private static string GetLanguageDir() {
			var exe = Assembly.GetExecutingAssembly().Location;
			var dirString = Directory.GetParent(exe).FullName;
			return dirString + @"\Languages";
		}

		public static string CurrentLanguage { get; set; }
	}
}
