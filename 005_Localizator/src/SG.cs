/*
 * Loads a numbered string table from a text file or an embedded resource and serves formatted
 * lookups by numeric ID, falling back to a default text the caller supplies. Both loaders read the
 * whole text and pass it to one parser, which replaces the shared static table. Until a load has
 * run, Get returns the default text.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;

namespace Localizator {
    public static class SG {
	    private static Dictionary<int, string> strings;

        /// <summary>
        /// A missing resource yields a null stream, so the StreamReader constructor throws;
        /// Init(Assembly, string) catches that and swallows it.
        /// </summary>
        private static string GetResource(Assembly assembly, string resourceName) {
            TextReader reader = new StreamReader(assembly.GetManifestResourceStream(resourceName));
            var r = reader.ReadToEnd();
            reader.Close();
            return r;
        }

        /// <summary>
        /// Read or parse errors are printed to the console, not thrown.
        /// </summary>
        public static void InitFromFile(string fileName) {
            try {
                string str;
                using (var sr = new StreamReader(fileName)) {
                    str = sr.ReadToEnd();
                }
                Init(str);
            } catch (Exception e) {
                Console.WriteLine(e.ToString());
            }
        }

        public static void Init(Assembly assembly, string resourceName) {
            try {
                var str = GetResource(assembly, resourceName);
                Init(str);
            } catch (Exception) {
                
            }
        }

        /// <summary>
        /// The table is replaced before parsing, so a failure partway through leaves only the
        /// entries parsed up to that point.
        /// </summary>
        private static void Init(string str) {
            var list = new List<string>();
            // Splitting on "\n" alone leaves "\r" at the line ends; Trim removes it later.
            list.AddRange(str.Split(new[] { "\n" }, Int32.MaxValue, StringSplitOptions.RemoveEmptyEntries));
            // remove comments
            for (var i = 0; i < list.Count;) {
                try {
                    var ln = list[i].Trim();
                    if (ln.StartsWith("//")) {
                        list.RemoveAt(i);
                        continue;
                    }
                    // Everything after the first "//" is dropped, including a "//" that is part of
                    // the text.
                    if (ln.Contains("//")) {
                        list[i] = ln.Substring(0, ln.IndexOf("//")).Trim();
                    }
                    i++;
                }
                catch (Exception) {
                    
                }
            }
            strings = new Dictionary<int, string>();
            foreach (var ln0 in list) {
	            var ln = ln0.Trim();
	            // A bare four-character line such as "0042" maps ID 42 to an empty string,
	            // overwriting any earlier entry without the duplicate check; a non-numeric one
	            // makes int.Parse throw.
	            if (ln.Length == 4) {
					strings[int.Parse(ln)] = "";
					continue;
				}
				var index = ln.IndexOf(' ');
	            if (ln.Length == 0)
		            continue;
                // The first space must sit at position 3 or 4: for "123 Hello" the key "123 "
                // parses to 123 and the text is "Hello"; "12345 x" is ignored.
                if (index == 3 || index == 4) {
                    var idx = int.Parse(ln.Substring(0, index + 1));
                    if (strings.ContainsKey(idx)) {
                        // repeating key
                        throw new ApplicationException(String.Format("Localization ID {0} is repeating", idx));
                    }
                    // The literal two-character sequences \r\n in the text become real line
                    // breaks.
                    strings[idx] = ln.Substring(index + 1).Replace(@"\r\n", Environment.NewLine);
                }
            }
        }

        public static string Get(int id, string defaultString, params object[] args) {
            try {
                if (strings != null && strings.ContainsKey(id)) {
                    return Format(strings[id], args);
                }
                return Format(defaultString, args);
            } catch {
                return Format(defaultString, args);
            }
        }

        /// <summary>The same call as Get, with the default text first.</summary>
        public static string Tr(string defaultString, int id, params object[] args) {
            return Get(id, defaultString, args);
        }

        /// <summary>
        /// Formatting runs only when there are arguments, so "{0} files" with 3 gives "3 files"; a
        /// malformed pattern or null args returns the text unformatted.
        /// </summary>
        private static string Format(string str, params object[] args) {
            try {
                if (args.Length > 0) {
                    return String.Format(str, args);
                }
                return str;
            } catch {
                return str;
            }
        }
    }

    /// <summary>The spelling some parts use for SG.Tr.</summary>
    public static class Translations {
        public static string Tr(string defaultString, int id, params object[] args) {
            return SG.Tr(defaultString, id, args);
        }
    }

    /// <summary>The spelling some parts use for SG.Tr.</summary>
    public static class Translator {
        public static string Tr(string defaultString, int id, params object[] args) {
            return SG.Tr(defaultString, id, args);
        }
    }
}
