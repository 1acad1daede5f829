/*
 * Delegates every button press to Class_Function.RightMenu_Enter with a selector, 1 or 2, and this
 * control, so the shared routine decides what each choice does.
 */
using System;
using System.Windows.Forms;

namespace WinMaster
{
    public partial class Form_RightMenu : UserControl
    {
        public Form_RightMenu()
        {
            InitializeComponent();
        }
        private void Form_RightMenu_Load(object sender, EventArgs e)
        {
            BackColor = Class_Function.Public_GetColorStyle_BackColor();
            // Same call as button1, so loading starts on choice 1.
            Class_Function.RightMenu_Enter(1, this);
        }
        private void button1_Click(object sender, EventArgs e)
        {
            Class_Function.RightMenu_Enter(1, this);
        }
        private void button2_Click(object sender, EventArgs e)
        {
            Class_Function.RightMenu_Enter(2, this);
        }
    }
}
