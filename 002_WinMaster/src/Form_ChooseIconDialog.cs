/*
 * Lets the user pick an icon source file and an index within it, with a live preview. Both the
 * path box and the index spinner raise LoadIconPreview on change; OK copies their values into
 * IconFile and IconIndex before closing, while Cancel closes and leaves the defaults.
 */
using System;
using System.Windows.Forms;

namespace WinMaster
{
    public partial class Form_ChooseIconDialog : Form
    {
        /// <summary>
        /// 用户确定的图标文件，取消时为空字符串
        /// </summary>
        public string IconFile = "";
        /// <summary>
        /// 用户确定的图标索引，取消时为 0
        /// </summary>
        public int IconIndex = 0;
        public Form_ChooseIconDialog()
        {
            InitializeComponent();
        }
        private void LoadIconPreview(object sender, EventArgs e)
        {
            // The path and index are joined with a comma, so "C:\a.dll" with index 3 becomes
            // "C:\a.dll,3".
            Class_Function.Public_LoadIconsFormResourcesFileToPictureBox(textBox_File.Text + "," + numericUpDown_Index.Value.ToString(), pictureBox_Icon);
        }
        private void button_Browse_Click(object sender, EventArgs e)
        {
            string File = Class_Function.Public_OpenFileDialog("选择图标文件", "图标文件(*.ico;*.exe;*.dll)|*.ico;*.exe;*.dll|所有文件(*.*)|*.*", true, true);
            // Only a non-empty result replaces the path, and setting Text fires TextChanged, which
            // refreshes the preview.
            if (File != "")
            {
                textBox_File.Text = File;
            }
        }
        private void button_OK_Click(object sender, EventArgs e)
        {
            IconFile = textBox_File.Text;
            // The spinner's range of 0 to 9999 keeps this cast within int.
            IconIndex = (int)numericUpDown_Index.Value;
            Close();
        }
        private void button_Cancel_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
