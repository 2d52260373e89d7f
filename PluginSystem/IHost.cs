using System.Windows.Forms;

namespace PluginSystem
{
    /// <summary>
    /// The host program: it holds the loaded file and the menu that shows each plugin form.
    /// </summary>
    public interface IHost
    {
        byte[] file { get; }
        void AddMenuItem(string text, Form form);
        void UncheckMenuItem(Form form);
        uint AdjustEU(uint address, int adjustment);
        bool isDWord(string text);
        bool isFloat(string text);
    }
}
