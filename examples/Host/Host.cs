/*
 * Runs a window that reads a whole file into memory, lets each built-in plugin add a form to the
 * Plugins menu, and writes the array back when Save is chosen. Plugins read and edit the shared
 * file array through IHost, and each form's menu check mark is set by its item's click and cleared
 * by UncheckMenuItem.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using PluginSystem;

namespace Host
{
    /// <summary>
    /// The example host: it loads a game's executable file, starts the plugins, shows each
    /// plugin's form from its menu item and saves the file back.
    /// </summary>
    public class Host : Form, IHost
    {
        /// <summary>
        /// Set once from the command line; AdjustEU shifts addresses only when it is true.
        /// </summary>
        readonly bool eu;
        readonly ToolStripMenuItem pluginMenu = new ToolStripMenuItem("&Plugins");
        /// <summary>
        /// Lets UncheckMenuItem find the item that AddMenuItem made for a form; adding the same
        /// form again points the entry at the new item.
        /// </summary>
        readonly Dictionary<Form, ToolStripMenuItem> items = new Dictionary<Form, ToolStripMenuItem>();
        public readonly IPlugin[] Plugins = { new PhysicsEditor.PhysicsEditor(), new ActionSwitch.ActionSwitch() };

        public byte[] file { get; private set; }

        public Host(string filename, bool eu)
        {
            this.eu = eu;
            file = File.ReadAllBytes(filename);
            Text = "Host - " + Path.GetFileName(filename);
            ToolStripMenuItem fileMenu = new ToolStripMenuItem("&File");
            // Writes the in-memory array as it stands, so plugin edits reach the disk only through
            // Save.
            fileMenu.DropDownItems.Add("&Save", null, (sender, e) => File.WriteAllBytes(filename, file));
            MainMenuStrip = new MenuStrip();
            MainMenuStrip.Items.AddRange(new ToolStripItem[] { fileMenu, pluginMenu });
            Controls.Add(MainMenuStrip);

            // Runs after the file is read and the menu strip is in place, since plugins read file
            // and call AddMenuItem during Initialize.
            foreach (IPlugin plugin in Plugins)
                plugin.Initialize(this);
        }

        public void AddMenuItem(string text, Form form)
        {
            ToolStripMenuItem item = new ToolStripMenuItem(text);
            item.Click += (sender, e) =>
            {
                form.Show();
                item.Checked = true;
            };
            items[form] = item;
            pluginMenu.DropDownItems.Add(item);
        }

        public void UncheckMenuItem(Form form)
        {
            // A form never given to AddMenuItem throws KeyNotFoundException here.
            items[form].Checked = false;
        }

        public uint AdjustEU(uint address, int adjustment)
        {
            // With eu set, address 0x1000 and adjustment -8 give 0xFF8; without it the address
            // comes back unchanged.
            return eu ? (uint)(address + adjustment) : address;
        }

        // True where Convert.ToInt32 and Convert.ToSingle take the text.
        public bool isDWord(string text)
        {
            return int.TryParse(text, out _);
        }

        public bool isFloat(string text)
        {
            return float.TryParse(text, out _);
        }

        [STAThread]
        static void Main(string[] args)
        {
            if (args.Length == 0)
            {
                Console.WriteLine("Usage: Host.exe FILE [eu]");
                return;
            }
            Application.EnableVisualStyles();
            // Only a second argument spelled exactly eu turns the shift on; any further arguments
            // are ignored.
            Application.Run(new Host(args[0], args.Length > 1 && args[1] == "eu"));
        }
    }
}
