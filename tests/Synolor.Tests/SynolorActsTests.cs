using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Synolor;
using Xunit;

namespace Synolor.Tests
{
	public class SynolorActsTests
	{
		const string Text = "Grüße, world: one line\nand 世界 on the next";
		const BindingFlags All = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance;

		static T Field<T>(object o, string name, Type type = null)
		{
			return (T)(type ?? o.GetType()).GetField(name, All).GetValue(o);
		}

		/// <summary>Fills SPass or GPass, picks the algorithm and clicks OK, as a user does.</summary>
		static Action<Form> Pass(string alg, string pass, string confirm = null)
		{
			return f => {
				Field<TextBox>(f, "Passbox").Text = pass;
				if (f is SPass)
					Field<TextBox>(f, "Confbox").Text = confirm ?? pass;
				Field<RadioButton>(f, alg + "btn").Checked = true;
				Field<Button>(f, "OKbutton").PerformClick();
			};
		}

		static readonly Action<Form> Cancel = f => f.DialogResult = DialogResult.Cancel;

		/// <summary>Types a name into Mono's file dialog window and clicks Save or Open.</summary>
		static Action<Form> Choose(string path)
		{
			return f => {
				object dialog = Field<object>(f, "owner");
				Field<ComboBox>(dialog, "fileNameComboBox", typeof(FileDialog)).Text = Path.GetFullPath(path);
				Field<Button>(dialog, "openSaveButton", typeof(FileDialog)).PerformClick();
			};
		}

		/// <summary>
		/// Takes each step on the next modal window that opens, and records its title; a window
		/// opened after the steps run out is cancelled. A window is taken again only once it has
		/// been hidden (a file dialog shows its window again), or when another was taken since.
		/// </summary>
		sealed class Dialogs : IDisposable
		{
			readonly Queue<Action<Form>> steps;
			readonly Timer timer = new Timer { Interval = 150 };
			public readonly List<string> Seen = new List<string>();
			Form last;

			public Dialogs(params Action<Form>[] steps)
			{
				this.steps = new Queue<Action<Form>>(steps);
				timer.Tick += delegate {
					Form f = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Modal && x.Visible && x != last);
					if (f == null)
						return;
					last = f;
					f.VisibleChanged += Hidden;
					Seen.Add(f.Text);
					Action<Form> step = this.steps.Count > 0 ? this.steps.Dequeue() : Cancel;
					// Run outside the tick, so that a window the step opens is answered in turn.
					f.BeginInvoke(step, f);
				};
				timer.Start();
			}

			void Hidden(object sender, EventArgs e)
			{
				if (sender == last)
					last = null;
				((Form)sender).VisibleChanged -= Hidden;
			}

			public void Dispose()
			{
				timer.Dispose();
			}
		}

		[Fact]
		public void Rc4MatchesTheStandardTestVector()
		{
			RC4Engine rc4 = new RC4Engine { EncryptionKey = "Key", InClearText = "Plaintext" };
			rc4.Encrypt();
			Assert.Equal(Convert.ToBase64String(new byte[] { 0xBB, 0xF3, 0x16, 0xE8, 0xD9, 0x40, 0xAF, 0x0A, 0xD3 }), rc4.CryptedText);
		}

		[Theory]
		[InlineData("AES", "a longer pass phrase")]
		[InlineData("DES", "eight888")]
		[InlineData("RC4", "rc4 key")]
		public void ExportThenImportGivesTheTextBack(string alg, string pass)
		{
			using (new Dialogs(Pass(alg, pass), Pass(alg, pass))) {
				SynolorActs acts = new SynolorActs();
				acts.Export(Text, "doc.syn");
				Assert.Equal(Text, acts.Import("doc.syn"));
			}
		}

		[Fact]
		public void RsaExportWithGeneratedKeysImportsWithThePrivateKey()
		{
			File.Delete("key.kez");
			File.Delete("key.pke");
			Action<Form> generate = f => Field<Button>(f, "OKbtn").PerformClick();
			using (new Dialogs(Pass("RSA", ""), generate, Choose("key.kez"), Choose("key.pke"), Pass("RSA", ""), Choose("key.kez"))) {
				SynolorActs acts = new SynolorActs();
				acts.Export(Text, "doc.syn");
				Assert.StartsWith("<BitStrength>512</BitStrength><RSAKeyValue>", File.ReadAllText("key.pke"));
				Assert.Equal(Text, acts.Import("doc.syn"));
			}
			File.Delete("key2.pke");
			// Cancelling the private key's dialog goes on to the public key's.
			using (Dialogs d = new Dialogs(Pass("RSA", ""), generate, Cancel, Choose("key2.pke"))) {
				new SynolorActs().Export(Text, "doc2.syn");
				Assert.Equal(new[] { "Set Password", "Generate Keys", "Save Private Key As", "Save Public Key As" }, d.Seen);
				Assert.True(File.Exists("key2.pke"));
			}
		}

		[Fact]
		public void ImportRefusesAWrongPasswordAndAShortDesPassword()
		{
			using (Dialogs d = new Dialogs(Pass("AES", "right"), Pass("AES", "wrong"), Cancel, Pass("DES", "seven77"))) {
				SynolorActs acts = new SynolorActs();
				acts.Export(Text, "doc.syn");
				Assert.Null(acts.Import("doc.syn"));
				Assert.Contains("Invalid Password", d.Seen);
				Assert.Null(acts.Import("doc.syn"));
				Assert.Contains("Error!", d.Seen);
			}
		}

		[Fact]
		public void ExportRefusesAShortDesPasswordAndMismatchedPasswords()
		{
			File.Delete("doc.syn");
			// Under Mono the refused dialog closes without OK once its message is answered.
			using (Dialogs d = new Dialogs(Pass("DES", "seven77"), Cancel, Pass("AES", "one", "two"))) {
				SynolorActs acts = new SynolorActs();
				acts.Export(Text, "doc.syn");
				Assert.Contains("Error!", d.Seen);
				acts.Export(Text, "doc.syn");
				Assert.Contains("Error", d.Seen);
				Assert.False(File.Exists("doc.syn"));
			}
		}
	}
}
