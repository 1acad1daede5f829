/*
 * A two-task dialog: either button stores "1" or "2" in ChooseButton and closes the form, so the
 * caller reads ChooseButton after the dialog returns. Closing the form any other way leaves it
 * empty.
 */
using System;
using System.Windows.Forms;

namespace WinMaster
{
    public partial class Form_TwoTasksChooseDialog : Form
    {
        /// <summary>
        /// 用户单击的任务（"1" 或 "2"），未单击时为空字符串
        /// </summary>
        public string ChooseButton = "";
        public Form_TwoTasksChooseDialog()
        {
            InitializeComponent();
        }
        private void button1_Click(object sender, EventArgs e)
        {
            ChooseButton = "1";
            Close();
        }
        private void button2_Click(object sender, EventArgs e)
        {
            ChooseButton = "2";
            Close();
        }
    }
}
