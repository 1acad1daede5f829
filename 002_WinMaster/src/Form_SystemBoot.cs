/*
 * Passes each button press to Class_Function.SystemBoot_Enter as selector 1 or 2 with this
 * control, whose public buttons and tab control the shared routine can reach.
 */
using System;
using System.Windows.Forms;

namespace WinMaster
{
    public partial class Form_SystemBoot : UserControl
    {
        public Form_SystemBoot()
        {
            InitializeComponent();
        }
        private void Form_SystemBoot_Load(object sender, EventArgs e)
        {
            BackColor = Class_Function.Public_GetColorStyle_BackColor();
            // Load repeats button1's call, so selector 1 is the starting state.
            Class_Function.SystemBoot_Enter(1, this);
        }
        private void button1_Click(object sender, EventArgs e)
        {
            Class_Function.SystemBoot_Enter(1, this);
        }
        private void button2_Click(object sender, EventArgs e)
        {
            Class_Function.SystemBoot_Enter(2, this);
        }
    }
}
