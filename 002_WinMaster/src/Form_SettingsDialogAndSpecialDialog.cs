/*
 * Fixed dialog form that, on load, takes its back colour and its title label's text colour from
 * Class_Function's shared colour-style getters.
 */
using System;
using System.Windows.Forms;

namespace WinMaster
{
    public partial class Form_SettingsDialogAndSpecialDialog : Form
    {
        public Form_SettingsDialogAndSpecialDialog()
        {
            InitializeComponent();
        }
        private void Form_SettingsDialogAndSpecialDialog_Load(object sender, EventArgs e)
        {
            BackColor = Class_Function.Public_GetColorStyle_BackColor();
            label_Title.ForeColor = Class_Function.Public_GetColorStyle_OtherColor();
        }
    }
}
