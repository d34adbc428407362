// SKELETON: to be filled by the Dena work (issue 3).
using System.Windows.Forms;

namespace Dena
{
    public class Snow : Form
    {
        public string FormStyleName { get; set; }
        public bool UseFormStyleManager { get; set; }
        public bool EnableNCPaint { get; set; }
    }

    public static class Style
    {
        public static void Load(string path) { }
        public static string[] GetStyleNames() { return new string[0]; }
    }

    public class FormStyleEditor
    {
        public void ShowFormEditor(Form form) { }
    }
}
