/*
 * A two-button message dialog that records the clicked button in ChooseButton before closing.
 * Closing it any other way leaves ChooseButton empty. Its controls are public so callers can fill
 * them in.
 */
using System;
using System.Windows.Forms;

namespace WinMaster
{
    public partial class Form_MessageBoxDialog : Form
    {
        /// <summary>
        /// 用户单击的按钮（"B1" 或 "B2"），未单击时为空字符串
        /// </summary>
        public string ChooseButton = "";
        public Form_MessageBoxDialog()
        {
            InitializeComponent();
        }
        private void button_B1_Click(object sender, EventArgs e)
        {
            ChooseButton = "B1";
            Close();
        }
        private void button_B2_Click(object sender, EventArgs e)
        {
            ChooseButton = "B2";
            Close();
        }
    }
}
