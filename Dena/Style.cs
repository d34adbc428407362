using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Text;

namespace Dena
{
	/// <summary>A named set of colours read from a style file (dena.cthm): one [section] a style,
	/// and one Key=colour line for each of the Keys, colours written as #RRGGBB or a colour name.</summary>
	public class Style
	{
		internal static readonly string[] Keys = { "BackColor", "ForeColor", "CaptionColor", "CaptionTextColor" };
		static Dictionary<string, Style> styles = new Dictionary<string, Style>();
		static string file;

		internal readonly Dictionary<string, Color> Colors = new Dictionary<string, Color>();

		/// <summary>Reads every style of the file; a missing file or a bad line throws and keeps the styles read before.</summary>
		public static void Load(string path)
		{
			Dictionary<string, Style> loaded = new Dictionary<string, Style>();
			Style style = null;
			foreach (string raw in File.ReadAllLines(path)) {
				string line = raw.Trim();
				if (line.Length == 0)
					continue;
				if (line.StartsWith("[") && line.EndsWith("]")) {
					style = new Style();
					loaded[line.Substring(1, line.Length - 2).Trim()] = style;
					continue;
				}
				int eq = line.IndexOf('=');
				string key = eq < 0 ? null : line.Substring(0, eq).Trim();
				if (style == null || Array.IndexOf(Keys, key) < 0)
					throw new FormatException(path + ": not a style line: " + raw);
				style.Colors[key] = ColorTranslator.FromHtml(line.Substring(eq + 1).Trim());
			}
			foreach (KeyValuePair<string, Style> pair in loaded)
				foreach (string key in Keys)
					if (!pair.Value.Colors.ContainsKey(key))
						throw new FormatException(path + ": style " + pair.Key + " has no " + key);
			styles = loaded;
			file = path;
		}

		public static string[] GetStyleNames()
		{
			return new List<string>(styles.Keys).ToArray();
		}

		/// <summary>The loaded style of that name, or null.</summary>
		internal static Style Find(string name)
		{
			Style style;
			return name != null && styles.TryGetValue(name, out style) ? style : null;
		}

		/// <summary>Writes every loaded style back into the file they were read from.</summary>
		internal static void Save()
		{
			StringBuilder text = new StringBuilder();
			foreach (KeyValuePair<string, Style> pair in styles) {
				text.AppendLine("[" + pair.Key + "]");
				foreach (string key in Keys)
					text.AppendLine(key + "=" + ColorTranslator.ToHtml(pair.Value.Colors[key]));
				text.AppendLine();
			}
			File.WriteAllText(file, text.ToString());
		}
	}
}
