// Stand-in for Dormeto.Translation, the maker's translation library. There is no translation
// table here, so Lr gives back the text it is handed and forms keep their own texts. The
// language the user picks is stored in a file under the user's application data and read back
// at the next start.
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace Dormeto.Translation
{
    public class ClassTranslate
    {
        private static readonly string[] Codes = { "it", "en", "fr", "es" };
        private static readonly string[] Names = { "Italiano", "English", "Français", "Español" };
        private static ClassTranslate _translate;

        // Folder of the stored choice; the tests point it elsewhere.
        internal static string SettingsFolder = Path.Combine(
            Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Dormeto", "Translation");

        private int _productId;
        private string _language;

        internal ClassTranslate()
        {
        }

        public static ClassTranslate Translate => _translate ?? (_translate = new ClassTranslate());

        public bool DebugMode { get; set; }
        public bool CheckTranslate { get; set; }

        private string LanguageFile => Path.Combine(SettingsFolder, "language_" + _productId + ".txt");

        // dbPath and dbName name the translation table, which is not shipped.
        public void init(int productId, string dbPath, string dbName)
        {
            _productId = productId;
            _language = null;
        }

        public string Lr(int id, string text) => text;

        public void translateForm(Form form)
        {
        }

        public void translateControls(Control.ControlCollection controls)
        {
        }

        // "it", "en", "fr" or "es": the stored choice, Italian when none is stored. Setting it
        // stores the choice.
        public string CurrentLanguage
        {
            get
            {
                if (_language == null)
                {
                    string stored = null;
                    try
                    {
                        if (File.Exists(LanguageFile)) stored = File.ReadAllText(LanguageFile).Trim();
                    }
                    catch (IOException) { }
                    catch (UnauthorizedAccessException) { }
                    _language = Array.IndexOf(Codes, stored) >= 0 ? stored : Codes[0];
                }
                return _language;
            }
            internal set
            {
                if (Array.IndexOf(Codes, value) < 0) throw new ArgumentException("Unknown language: " + value);
                Directory.CreateDirectory(SettingsFolder);
                File.WriteAllText(LanguageFile, value);
                _language = value;
            }
        }

        public void showFormSelectLanguage()
        {
            using (var form = new Form())
            {
                form.Text = "Language";
                form.FormBorderStyle = FormBorderStyle.FixedDialog;
                form.StartPosition = FormStartPosition.CenterParent;
                form.MinimizeBox = form.MaximizeBox = false;
                form.ClientSize = new Size(220, 40 + Codes.Length * 26);
                var buttons = new RadioButton[Codes.Length];
                for (int i = 0; i < Codes.Length; i++)
                {
                    buttons[i] = new RadioButton
                    {
                        Text = Names[i],
                        Location = new Point(16, 10 + i * 26),
                        AutoSize = true,
                        Checked = Codes[i] == CurrentLanguage
                    };
                    form.Controls.Add(buttons[i]);
                }
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(16, form.ClientSize.Height - 30) };
                var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new Point(110, ok.Top) };
                form.Controls.Add(ok);
                form.Controls.Add(cancel);
                form.AcceptButton = ok;
                form.CancelButton = cancel;
                if (form.ShowDialog() != DialogResult.OK) return;
                for (int i = 0; i < Codes.Length; i++)
                    if (buttons[i].Checked) CurrentLanguage = Codes[i];
            }
        }
    }
}
