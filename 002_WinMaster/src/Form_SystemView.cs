/*
 * Hosts the system-view page. On load it applies the stored background colour and shows section 1.
 * Each side button passes its section number (1 to 5) with this page to
 * Class_Function.SystemStyle_Enter. Every desktop-icon switch forwards its Tag and the action
 * named by its caption to SystemStyle_SetDesktopIcon.
 */
using System;
using System.Windows.Forms;

namespace WinMaster
{
    public partial class Form_SystemView : UserControl
    {
        public Form_SystemView()
        {
            InitializeComponent();
        }
        private void Form_SystemView_Load(object sender, EventArgs e)
        {
            BackColor = Class_Function.Public_GetColorStyle_BackColor();
            // Load selects section 1, so the page opens on the same view that button1 shows.
            Class_Function.SystemStyle_Enter(1, this);
        }
        private void button1_Click(object sender, EventArgs e)
        {
            Class_Function.SystemStyle_Enter(1, this);
        }
        private void button2_Click(object sender, EventArgs e)
        {
            Class_Function.SystemStyle_Enter(2, this);
        }
        private void button3_Click(object sender, EventArgs e)
        {
            Class_Function.SystemStyle_Enter(3, this);
        }
        private void button4_Click(object sender, EventArgs e)
        {
            Class_Function.SystemStyle_Enter(4, this);
        }
        private void button23_Click(object sender, EventArgs e)
        {
            Class_Function.SystemStyle_Enter(5, this);
        }
        /// <summary>
        /// 桌面图标开关：按钮的文本说明单击后的操作（显示或隐藏），Tag 为图标类型
        /// </summary>
        private void DesktopIconSwitch_Click(object sender, EventArgs e)
        {
            Button Switch = (Button)sender;
            // A caption of "隐藏" sends "HIDE". Any other caption sends "SHOW", not only "显示".
            Class_Function.SystemStyle_SetDesktopIcon(this, (string)Switch.Tag, Switch.Text == "隐藏" ? "HIDE" : "SHOW");
        }
    }
}
