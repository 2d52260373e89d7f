/*
 * Drives the Physics Editor plugin through the example host on a zero-filled temporary file of
 * 0x520000 bytes. Each test puts values into bytes first; Start then writes them out and builds
 * the host, which reads the file and initializes its plugins, the first of them being the editor.
 * Controls are reached by name and menu items by text, and edits are checked against the host's
 * file array, or against the disk after Save.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Resources;
using System.Windows.Forms;
using Xunit;

namespace Tests
{
    // The Physics Editor as the example host starts it, on a temporary file.
    public class PhysicsEditorTests : IDisposable
    {
        /// <summary>
        /// Start of the per-character blocks, each 0x84 bytes long, with a DWord at offset 0 and a
        /// Float at offset 4 as the tests below read them; character 2's block begins at 0x5154E8 +
        /// 0x108 = 0x5155F0.
        /// </summary>
        const int Blocks = 0x5154E8;
        readonly string path = Path.GetTempFileName();
        readonly byte[] bytes = new byte[0x520000];
        Host.Host host;
        PhysicsEditor.PhysicsEditor editor;

        /// <summary>
        /// bytes must be filled before this call, since the host reads the file only in its
        /// constructor.
        /// </summary>
        void Start(bool eu)
        {
            File.WriteAllBytes(path, bytes);
            host = new Host.Host(path, eu);
            editor = (PhysicsEditor.PhysicsEditor)host.Plugins[0];
        }

        /// <summary>
        /// Every test calls Start, so editor and host are set by the time this runs; the temporary
        /// file is removed last.
        /// </summary>
        public void Dispose()
        {
            editor.Dispose();
            host.Dispose();
            File.Delete(path);
        }

        ToolStripMenuItem Item(string text)
        {
            // Searches the drop-down items of every top-level menu; Single throws unless exactly
            // one item has the text.
            return host.MainMenuStrip.Items.Cast<ToolStripMenuItem>().SelectMany(menu => menu.DropDownItems.Cast<ToolStripMenuItem>()).Single(item => item.Text == text);
        }

        T Find<T>(string name) where T : Control
        {
            return (T)editor.Controls.Find(name, true).Single();
        }

        TextBox Box(string panel, int row)
        {
            // Column 1 holds the value box, and column 0 holds its label.
            return (TextBox)Find<TableLayoutPanel>(panel).GetControlFromPosition(1, row);
        }

        static void Press(Control box, Keys key)
        {
            // OnKeyDown is protected, so reflection calls it directly to raise KeyDown without
            // needing focus or a shown window.
            typeof(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(box, new object[] { new KeyEventArgs(key) });
        }

        // The data lines, split at "|": address in hex, type, label, and an optional adjustment.
        static string[][] Lines(string name)
        {
            // Reads the string resource of that name from the PhysicsEditor assembly's resources,
            // then splits it into CRLF-separated lines.
            string text = new ResourceManager("PhysicsEditor.My.Resources.Resources", typeof(PhysicsEditor.PhysicsEditor).Assembly).GetString(name);
            return text.Split(new[] { "\r\n" }, StringSplitOptions.None).Select(line => line.Split('|')).ToArray();
        }

        [Fact]
        public void InitializeAddsMenuItemAndMainRows()
        {
            Start(false);
            string[][] lines = Lines("PhysicsMain");

            Assert.False(Item("&Physics Editor").Checked);
            TableLayoutPanel panel = Find<TableLayoutPanel>("TableLayoutPanel1");
            for (int i = 0; i < lines.Length; i++)
            {
                // Data rows start at row 1 of the panel, so line i sits in row i + 1, with its
                // label ending in a colon.
                Assert.Equal(lines[i][2] + ":", panel.GetControlFromPosition(0, i + 1).Text);
                Assert.IsType<TextBox>(panel.GetControlFromPosition(1, i + 1));
            }
            // No value box follows the last line.
            Assert.Null(panel.GetControlFromPosition(1, lines.Length + 1));
        }

        [Fact]
        public void ChoosingACharacterShowsItsBlock()
        {
            BitConverter.GetBytes(1234).CopyTo(bytes, Blocks + 2 * 0x84);
            BitConverter.GetBytes(2.5f).CopyTo(bytes, Blocks + 2 * 0x84 + 4);
            Start(false);

            // Character 0's block is all zeros, so the first box shows 0 until the selection
            // changes.
            Assert.Equal("0", Box("TableLayoutPanel1", 1).Text);
            Find<ComboBox>("ComboBox1").SelectedIndex = 2;

            Assert.Equal("1234", Box("TableLayoutPanel1", 1).Text);
            Assert.Equal("2.5", Box("TableLayoutPanel1", 2).Text);
        }

        [Fact]
        public void EditsWriteValidNumbersAndMarkBadText()
        {
            Start(false);
            Find<ComboBox>("ComboBox1").SelectedIndex = 3;
            int block = Blocks + 3 * 0x84;
            TextBox dword = Box("TableLayoutPanel1", 1), single = Box("TableLayoutPanel1", 2);

            // Each valid text is written to the file as soon as it is set, with no separate
            // commit.
            dword.Text = "99";
            single.Text = "7.25";
            Assert.Equal(99, BitConverter.ToInt32(host.file, block));
            Assert.Equal(7.25f, BitConverter.ToSingle(host.file, block + 4));

            // Up adds 1 to the DWord (99 to 100), and Down takes 1 from the Float (7.25 to 6.25).
            Press(dword, Keys.Up);
            Press(single, Keys.Down);
            Assert.Equal(100, BitConverter.ToInt32(host.file, block));
            Assert.Equal(6.25f, BitConverter.ToSingle(host.file, block + 4));

            // Invalid text, empty included, must leave the array byte for byte as it was and turn
            // the box Salmon.
            byte[] before = (byte[])host.file.Clone();
            dword.Text = "12x";
            single.Text = "";
            Assert.Equal(Color.Salmon, dword.BackColor);
            Assert.Equal(Color.Salmon, single.BackColor);
            Assert.Equal(before, host.file);

            // A valid value returns the box to White.
            dword.Text = "5";
            Assert.Equal(Color.White, dword.BackColor);
        }

        [Fact]
        public void ShowingFillsMiscRowsAtEUAddresses()
        {
            string[][] lines = Lines("PhysicsMisc");
            int dword = Array.FindIndex(lines, line => line[1] == "DWord");
            int single = Array.FindIndex(lines, line => line[1] == "Float" && line.Length == 4);
            // With eu on, the editor reads each Misc row at its hex address plus the optional
            // adjustment, so a row at 1000 with adjustment -8 is read at 0xFF8; the Float row is
            // picked among rows that have an adjustment.
            int dwordAt = Convert.ToInt32(lines[dword][0], 16) + (lines[dword].Length == 4 ? int.Parse(lines[dword][3]) : 0);
            int singleAt = Convert.ToInt32(lines[single][0], 16) + int.Parse(lines[single][3]);
            BitConverter.GetBytes(4321).CopyTo(bytes, dwordAt);
            BitConverter.GetBytes(1.5f).CopyTo(bytes, singleAt);
            Start(true);

            // Clicking the menu item shows the editor and checks the item; the Misc values are
            // checked only after this.
            Item("&Physics Editor").PerformClick();

            Assert.True(editor.Visible);
            Assert.True(Item("&Physics Editor").Checked);
            // Misc rows start at row 0, unlike the main rows, so line indexes serve as row numbers
            // directly.
            Assert.Equal(lines[0][2] + ":", Find<TableLayoutPanel>("TableLayoutPanel2").GetControlFromPosition(0, 0).Text);
            Assert.Equal("4321", Box("TableLayoutPanel2", dword).Text);
            Assert.Equal("1.5", Box("TableLayoutPanel2", single).Text);

            Box("TableLayoutPanel2", dword).Text = "-8";
            Box("TableLayoutPanel2", single).Text = "3.5";
            Assert.Equal(-8, BitConverter.ToInt32(host.file, dwordAt));
            Assert.Equal(3.5f, BitConverter.ToSingle(host.file, singleAt));
        }

        [Fact]
        public void ClosingHidesAndShowingAgainRereadsTheFile()
        {
            string[][] lines = Lines("PhysicsMisc");
            int row = Array.FindIndex(lines, line => line[1] == "DWord");
            Start(false);
            Item("&Physics Editor").PerformClick();

            // Closing must only hide the form, keep it undisposed and clear the check mark through
            // UncheckMenuItem.
            editor.Close();
            Assert.False(editor.Visible);
            Assert.False(editor.IsDisposed);
            Assert.False(Item("&Physics Editor").Checked);

            // Written straight into the host's array at the unadjusted address, since eu is off;
            // showing the form again must reread it.
            BitConverter.GetBytes(77).CopyTo(host.file, Convert.ToInt32(lines[row][0], 16));
            Item("&Physics Editor").PerformClick();
            Assert.Equal("77", Box("TableLayoutPanel2", row).Text);
        }

        [Fact]
        public void SaveWritesTheFileBack()
        {
            Start(false);
            Find<ComboBox>("ComboBox1").SelectedIndex = 7;
            Box("TableLayoutPanel1", 1).Text = "31";

            // The first menu is File, whose first item is Save; 31 must land at Blocks + 7 × 0x84
            // = 0x515884 in the file on disk.
            host.MainMenuStrip.Items.Cast<ToolStripMenuItem>().First().DropDownItems[0].PerformClick();

            Assert.Equal(31, BitConverter.ToInt32(File.ReadAllBytes(path), Blocks + 7 * 0x84));
        }
    }
}
