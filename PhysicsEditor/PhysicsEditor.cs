using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Windows.Forms;
using PluginSystem;
using System.Drawing;

namespace PhysicsEditor
{
    public partial class PhysicsEditor : Form, IPlugin
    {
        struct AddressLabelType
        {
            public UInt32 address;
            public string label;
            public Types type;
            public int addadj;

            public AddressLabelType(string line)
            {
                this = default(AddressLabelType);
                this.address = Convert.ToUInt32(line.Split('|')[0], 16);
                this.type = (Types)Enum.Parse(typeof(Types), line.Split('|')[1]);
                this.label = line.Split('|')[2];
                if (line.Split('|').Length == 4)
                    this.addadj = Convert.ToInt32(line.Split('|')[3]);
            }
        }
        public enum Types
        {
            Byte,
            Word,
            DWord,
            Float
        }
        Collection<AddressLabelType> physicsmain = new Collection<AddressLabelType>();
        Collection<AddressLabelType> physicsmisc = new Collection<AddressLabelType>();

        Collection<TextBox> physicsmainboxes = new Collection<TextBox>();
        Collection<TextBox> physicsmiscboxes = new Collection<TextBox>();
        IHost ObjHost;

        public PhysicsEditor()
        {
            this.FormClosing += new FormClosingEventHandler(this.PhysicsEditor_FormClosing);
            this.VisibleChanged += new EventHandler(this.PhysicsEditor_VisibleChanged);
            this.InitializeComponent();
        }

        void PhysicsEditor_FormClosing(object sender, FormClosingEventArgs e)
        {
            ObjHost.UncheckMenuItem(this);
            e.Cancel = e.CloseReason == CloseReason.UserClosing;
            this.Hide();
        }
        public void Initialize(IHost host)
        {
            ObjHost = host;
            ObjHost.AddMenuItem("&Physics Editor", this);

            foreach (string line in global::PhysicsEditor.My.Resources.Resources.PhysicsMain.Split('\r'))
            {
                physicsmain.Add(new AddressLabelType(line.TrimStart()));
            }

            for (int i = 0; i <= physicsmain.Count - 1; i += 1)
            {
                TextBox newitem = new TextBox();
                newitem.Dock = DockStyle.Fill;
                switch (physicsmain[i].type)
                {
                    case Types.Byte:
                        break;
                    case Types.Word:
                        break;
                    case Types.DWord:
                        newitem.TextChanged += (sender, e) => TextBox_TextChanged_Main_DWord((TextBox)sender, e);
                        newitem.KeyDown += (sender, e) => TextBox_KeyDown_Main_DWord((TextBox)sender, e);
                        break;
                    case Types.Float:
                        newitem.TextChanged += (sender, e) => TextBox_TextChanged_Main_Float((TextBox)sender, e);
                        newitem.KeyDown += (sender, e) => TextBox_KeyDown_Main_Float((TextBox)sender, e);
                        break;
                }
                physicsmainboxes.Add(newitem);
                this.TableLayoutPanel1.Controls.Add(newitem, 1, i + 1);

                Label newitem2 = new Label();
                newitem2.Text = physicsmain[i].label + ":";
                newitem2.AutoEllipsis = true;
                newitem2.TextAlign = ContentAlignment.BottomLeft;
                newitem2.Dock = DockStyle.Fill;
                this.TableLayoutPanel1.Controls.Add(newitem2, 0, i + 1);
            }
            ComboBox1.SelectedIndex = 0;
        }

        void PhysicsEditor_VisibleChanged(object sender, EventArgs e)
        {
            if (this.Visible)
            {
                this.SuspendLayout();
                TableLayoutPanel2.SuspendLayout();
                for (int i = TableLayoutPanel2.Controls.Count - 1; i >= 0; i--)
                    TableLayoutPanel2.Controls[i].Dispose();
                TableLayoutPanel2.Controls.Clear();
                physicsmisc = new Collection<AddressLabelType>();
                physicsmiscboxes = new Collection<TextBox>();
                foreach (string line in global::PhysicsEditor.My.Resources.Resources.PhysicsMisc.Split('\r'))
                {
                    physicsmisc.Add(new AddressLabelType(line.TrimStart()));
                }

                for (int i = 0; i <= physicsmisc.Count - 1; i += 1)
                {
                    TextBox newitem = new TextBox();
                    newitem.Dock = DockStyle.Fill;
                    switch (physicsmisc[i].type)
                    {
                        case Types.Byte:
                            newitem.Text = Convert.ToString(ObjHost.file[(int)ObjHost.AdjustEU(physicsmisc[i].address, physicsmisc[i].addadj)]);
                            break;
                        case Types.Word:
                            newitem.Text = Convert.ToString(BitConverter.ToInt16(ObjHost.file, (int)ObjHost.AdjustEU(physicsmisc[i].address, physicsmisc[i].addadj)));
                            break;
                        case Types.DWord:
                            newitem.Text = Convert.ToString(BitConverter.ToInt32(ObjHost.file, (int)ObjHost.AdjustEU(physicsmisc[i].address, physicsmisc[i].addadj)));
                            newitem.TextChanged += (s, args) => TextBox_TextChanged_Misc_DWord((TextBox)s, args);
                            newitem.KeyDown += (s, args) => TextBox_KeyDown_Misc_DWord((TextBox)s, args);
                            break;
                        case Types.Float:
                            newitem.Text = Convert.ToString(BitConverter.ToSingle(ObjHost.file, (int)ObjHost.AdjustEU(physicsmisc[i].address, physicsmisc[i].addadj)));
                            newitem.TextChanged += (s, args) => TextBox_TextChanged_Misc_Float((TextBox)s, args);
                            newitem.KeyDown += (s, args) => TextBox_KeyDown_Misc_Float((TextBox)s, args);
                            break;
                    }
                    physicsmiscboxes.Add(newitem);
                    TableLayoutPanel2.Controls.Add(newitem, 1, i);

                    Label newitem2 = new Label();
                    newitem2.Text = physicsmisc[i].label + ":";
                    newitem2.AutoEllipsis = true;
                    newitem2.TextAlign = ContentAlignment.BottomLeft;
                    newitem2.Dock = DockStyle.Fill;
                    TableLayoutPanel2.Controls.Add(newitem2, 0, i);
                }
                TableLayoutPanel2.ResumeLayout();
                this.ResumeLayout();
            }
        }
        #region "Generic textbox events"
        void TextBox_TextChanged_Main_DWord(TextBox sender, EventArgs e)
        {
            if (ObjHost.isDWord(sender.Text))
            {
                physicsmainboxes[TableLayoutPanel1.GetRow(sender) - 1].BackColor = Color.White;
                BitConverter.GetBytes(Convert.ToInt32(sender.Text)).CopyTo(ObjHost.file, physicsmain[TableLayoutPanel1.GetRow(sender) - 1].address + 0x5154E8 + ComboBox1.SelectedIndex * 0x84);
            }
            else
            {
                physicsmainboxes[TableLayoutPanel1.GetRow(sender) - 1].BackColor = Color.Salmon;
            }
        }
        void TextBox_KeyDown_Main_DWord(TextBox sender, KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case Keys.Up:
                    if (ObjHost.isDWord(sender.Text))
                    {
                        physicsmainboxes[TableLayoutPanel1.GetRow(sender) - 1].Text = Convert.ToString(Convert.ToInt32(sender.Text) + 1);
                    }
                    break;
                case Keys.Down:
                    if (ObjHost.isDWord(sender.Text))
                    {
                        physicsmainboxes[TableLayoutPanel1.GetRow(sender) - 1].Text = Convert.ToString(Convert.ToInt32(sender.Text) - 1);
                    }
                    break;
            }
        }
        void TextBox_TextChanged_Main_Float(TextBox sender, EventArgs e)
        {
            if (ObjHost.isFloat(sender.Text))
            {
                physicsmainboxes[TableLayoutPanel1.GetRow(sender) - 1].BackColor = Color.White; 
                BitConverter.GetBytes(Convert.ToSingle(sender.Text)).CopyTo(ObjHost.file, physicsmain[TableLayoutPanel1.GetRow(sender) - 1].address + 0x5154E8 + ComboBox1.SelectedIndex * 0x84);
            }
            else
            {
                physicsmainboxes[TableLayoutPanel1.GetRow(sender) - 1].BackColor = Color.Salmon;
            }
        }
        void TextBox_KeyDown_Main_Float(TextBox sender, KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case Keys.Up:
                    if (ObjHost.isFloat(sender.Text))
                    {
                        physicsmainboxes[TableLayoutPanel1.GetRow(sender) - 1].Text = Convert.ToString(Convert.ToSingle(sender.Text) + 1);
                    }
                    break;
                case Keys.Down:
                    if (ObjHost.isFloat(sender.Text))
                    {
                        physicsmainboxes[TableLayoutPanel1.GetRow(sender) - 1].Text = Convert.ToString(Convert.ToSingle(sender.Text) - 1);
                    }
                    break;
            }
        }
        void TextBox_TextChanged_Misc_DWord(TextBox sender, EventArgs e)
        {
            if (ObjHost.isDWord(sender.Text))
            {
                physicsmiscboxes[TableLayoutPanel2.GetRow(sender)].BackColor = Color.White; 
                BitConverter.GetBytes(Convert.ToInt32(sender.Text)).CopyTo(ObjHost.file, ObjHost.AdjustEU(physicsmisc[TableLayoutPanel2.GetRow(sender)].address, physicsmisc[TableLayoutPanel2.GetRow(sender)].addadj));
            }
            else
            {
                physicsmiscboxes[TableLayoutPanel2.GetRow(sender)].BackColor = Color.Salmon;
            }
        }
        void TextBox_KeyDown_Misc_DWord(TextBox sender, KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case Keys.Up:
                    if (ObjHost.isDWord(sender.Text))
                    {
                        physicsmiscboxes[TableLayoutPanel2.GetRow(sender)].Text = Convert.ToString(Convert.ToInt32(sender.Text) + 1);
                    }
                    break;
                case Keys.Down:
                    if (ObjHost.isDWord(sender.Text))
                    {
                        physicsmiscboxes[TableLayoutPanel2.GetRow(sender)].Text = Convert.ToString(Convert.ToInt32(sender.Text) - 1);
                    }
                    break;
            }
        }
        void TextBox_TextChanged_Misc_Float(TextBox sender, EventArgs e)
        {
            if (ObjHost.isFloat(sender.Text))
            {
                physicsmiscboxes[TableLayoutPanel2.GetRow(sender)].BackColor = Color.White; 
                BitConverter.GetBytes(Convert.ToSingle(sender.Text)).CopyTo(ObjHost.file, ObjHost.AdjustEU(physicsmisc[TableLayoutPanel2.GetRow(sender)].address, physicsmisc[TableLayoutPanel2.GetRow(sender)].addadj));
            }
            else
            {
                physicsmiscboxes[TableLayoutPanel2.GetRow(sender)].BackColor = Color.Salmon;
            }
        }
        void TextBox_KeyDown_Misc_Float(TextBox sender, KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case Keys.Up:
                    if (ObjHost.isFloat(sender.Text))
                    {
                        physicsmiscboxes[TableLayoutPanel2.GetRow(sender)].Text = Convert.ToString(Convert.ToSingle(sender.Text) + 1);
                    }
                    break;
                case Keys.Down:
                    if (ObjHost.isFloat(sender.Text))
                    {
                        physicsmiscboxes[TableLayoutPanel2.GetRow(sender)].Text = Convert.ToString(Convert.ToSingle(sender.Text) - 1);
                    }
                    break;
            }
        }
        #endregion
        void ComboBox1_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (ObjHost.file == null)
                return;
            for (int i = 0; i <= physicsmainboxes.Count - 1; i += 1)
            {
                switch (physicsmain[i].type)
                {
                    case Types.Byte:
                        physicsmainboxes[i].Text = Convert.ToString(ObjHost.file[(int)(physicsmain[i].address + 0x5154E8 + ComboBox1.SelectedIndex * 0x84)]);
                        break;
                    case Types.Word:
                        physicsmainboxes[i].Text = Convert.ToString(BitConverter.ToInt16(ObjHost.file, (int)(physicsmain[i].address + 0x5154E8 + ComboBox1.SelectedIndex * 0x84)));
                        break;
                    case Types.DWord:
                        physicsmainboxes[i].Text = Convert.ToString(BitConverter.ToInt32(ObjHost.file, (int)(physicsmain[i].address + 0x5154E8 + ComboBox1.SelectedIndex * 0x84)));
                        break;
                    case Types.Float:
                        physicsmainboxes[i].Text = Convert.ToString(BitConverter.ToSingle(ObjHost.file, (int)(physicsmain[i].address + 0x5154E8 + ComboBox1.SelectedIndex * 0x84)));
                        break;
                }
            }

        }
    }
}
