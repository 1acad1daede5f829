/*
 * Main window with three section buttons and two rows of colour swatches: background colours and
 * accent colours. On load it paints the section buttons and labels in the configured colours, then
 * outlines the stored choice in each swatch row. A swatch click sends that swatch's one-based
 * position and this form to a shared setter. A section button passes its caption, this window's
 * position and size, and a new page to a shared dialog helper.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace WinMaster
{
    public partial class Form_Main : Form
    {
        public Form_Main()
        {
            InitializeComponent();
        }
        /// <summary>
        /// A new array is built on each access. Its order defines the one-based index passed to the
        /// colour setter, so reordering these buttons changes which colour an index means.
        /// </summary>
        private Button[] BackColorButtons
        {
            get { return new Button[] { button14, button15, button16, button17, button18, button19, button20, button21, button22, button23 }; }
        }
        private Button[] OtherColorButtons
        {
            get { return new Button[] { button32, button31, button24 }; }
        }
        /// <summary>
        /// 以白色边框标记所选的色块，其他色块的边框为背景颜色
        /// </summary>
        private static void MarkColorButton(Button[] Buttons, string ColorIndex)
        {
            Color BackColor = Class_Function.Public_GetColorStyle_BackColor();
            for (int i = 0; i < Buttons.Length; i++)
            {
                // The index is compared as text: a ColorIndex of "3" turns Buttons[2] white. A
                // value that matches no position leaves every border in the background colour.
                Buttons[i].FlatAppearance.BorderColor = (i + 1).ToString() == ColorIndex ? Color.White : BackColor;
            }
        }
        /// <summary>
        /// 按配置文件中的颜色绘制主窗口
        /// </summary>
        public void LoadColor()
        {
            BackColor = Class_Function.Public_GetColorStyle_BackColor();
            Color OtherColor = Class_Function.Public_GetColorStyle_OtherColor();
            foreach (Control Item in new Control[] { button1, button2, button3, label1, label2 })
            {
                Item.BackColor = BackColor;
                Item.ForeColor = OtherColor;
            }
        }
        /// <summary>
        /// 标记配置文件中所选的强调色块
        /// </summary>
        public void LoadOtherColorSystemIndexToTP5()
        {
            MarkColorButton(OtherColorButtons, Class_Function.Public_GetMCFValue("OtherColorStyle", "ColorIndex", "1", false, Application.StartupPath + "\\Config\\MainProgram.mcf"));
        }
        private void Form_Main_Load(object sender, EventArgs e)
        {
            LoadColor();
            // Runs after LoadColor, so the unselected borders take the same background colour just
            // painted on the window.
            MarkColorButton(BackColorButtons, Class_Function.Public_GetMCFValue("BackColorStyle", "ColorIndex", "1", false, Application.StartupPath + "\\Config\\MainProgram.MCF"));
            LoadOtherColorSystemIndexToTP5();
        }
        private void BackColorButton_Click(object sender, EventArgs e)
        {
            // Array.IndexOf returns -1 for a sender outside the array, which becomes 0 here;
            // button16 yields 3.
            Class_Function.Main_SetBackColor(Array.IndexOf(BackColorButtons, sender) + 1, this);
        }
        private void OtherColorButton_Click(object sender, EventArgs e)
        {
            // The same position mapping applies here: button32 yields 1 and button24 yields 3.
            Class_Function.Main_SetOtherColor(Array.IndexOf(OtherColorButtons, sender) + 1, this);
        }
        private void button1_Click(object sender, EventArgs e)
        {
            Class_Function.PublicDialog_AddControlToSettingsAndSpecialDialog(button1.Text, Location.X, Location.Y, Width, Height, new Form_SystemView());
        }
        private void button2_Click(object sender, EventArgs e)
        {
            Class_Function.PublicDialog_AddControlToSettingsAndSpecialDialog(button2.Text, Location.X, Location.Y, Width, Height, new Form_SystemBoot());
        }
        private void button3_Click(object sender, EventArgs e)
        {
            Class_Function.PublicDialog_AddControlToSettingsAndSpecialDialog(button3.Text, Location.X, Location.Y, Width, Height, new Form_RightMenu());
        }
    }
}
