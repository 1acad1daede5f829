/*
 * Tests for the system pages Form_SystemView, Form_SystemBoot and Form_RightMenu, each added to
 * one shared host form that Dispose releases after the test. One test seeds the current user's
 * hidden-desktop-icon values and removes the machine-wide IE namespace key, then flips the
 * switches and checks the registry along with the buttons' captions and positions. The other
 * clicks each side button in turn and checks the tab it selects and that only that button carries
 * the accent colour.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Microsoft.Win32;
using Xunit;

namespace WinMaster.Tests
{
    public class PageTests : IDisposable
    {
        /// <summary>
        /// These are live registry paths and class IDs that the desktop-icon switches read and
        /// write.
        /// </summary>
        private const string HiddenIcons = "Software\\Microsoft\\Windows\\CurrentVersion\\Explorer\\HideDesktopIcons\\NewStartPanel";
        private const string ComputerIcon = "{20D04FE0-3AEA-1069-A2D8-08002B30309D}";
        private const string UserFilesIcon = "{59031a47-3f72-44a7-89c5-5595fe6b30ee}";
        private const string IEIcon = "{4B6C7757-AAF6-46AF-A2D2-D31CEE866228}";
        private const string IEOnDesktop = "SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\Explorer\\Desktop\\NameSpace\\" + IEIcon;
        /// <summary>
        /// There is one host form per test instance. Open adds pages to it, and Dispose releases
        /// it.
        /// </summary>
        private readonly Form Host = new Form();

        private T Open<T>(T Page) where T : UserControl
        {
            Host.Controls.Add(Page);
            Host.Show();
            return Page;
        }

        public void Dispose()
        {
            Host.Dispose();
        }

        [Fact]
        public void DesktopIconSwitchesShowTheRegistryAndFlipIt()
        {
            RegistryKey Icons = Registry.CurrentUser.CreateSubKey(HiddenIcons);
            // Judging by the captions expected below, 1 marks Computer as hidden (button5 offers
            // "显示") and 0 marks user files as shown (Button_HS_UF offers "隐藏").
            Icons.SetValue(ComputerIcon, 1, RegistryValueKind.DWord);
            Icons.SetValue(UserFilesIcon, 0, RegistryValueKind.DWord);
            Registry.LocalMachine.DeleteSubKeyTree(IEOnDesktop, false);
            Form_SystemView View = Open(new Form_SystemView());
            // A switch's position also reflects its state: x is 50 when the icon is shown and 0
            // when it is hidden.
            Assert.Equal(new Point(50, 0), View.Button_HS_UF.Location);
            Assert.Equal("隐藏", View.Button_HS_UF.Text);
            Assert.Equal(new Point(0, 0), View.button5.Location);
            Assert.Equal("显示", View.button5.Text);

            // Each click toggles the DWORD between 0 and 1 and moves or recaptions the switch.
            View.button5.PerformClick();
            Assert.Equal(0, Registry.CurrentUser.OpenSubKey(HiddenIcons).GetValue(ComputerIcon));
            Assert.Equal(new Point(50, 0), View.button5.Location);
            View.button5.PerformClick();
            Assert.Equal(1, Registry.CurrentUser.OpenSubKey(HiddenIcons).GetValue(ComputerIcon));
            Assert.Equal("显示", View.button5.Text);

            // The IE switch works through keys rather than a DWORD. Showing creates the CLSID open
            // command and the NameSpace key, and hiding deletes the NameSpace key.
            View.button9.PerformClick();
            Assert.NotNull(Registry.ClassesRoot.OpenSubKey("CLSID\\" + IEIcon + "\\Shell\\Open\\Command"));
            Assert.NotNull(Registry.LocalMachine.OpenSubKey(IEOnDesktop));
            Assert.Equal("隐藏", View.button9.Text);
            View.button9.PerformClick();
            Assert.Null(Registry.LocalMachine.OpenSubKey(IEOnDesktop));
            Assert.Equal(new Point(0, 0), View.button9.Location);
        }

        /// <summary>
        /// Clicks each side button in order and expects the matching tab index. After each click,
        /// the clicked button must have the accent colour and every other button the background
        /// colour.
        /// </summary>
        private static void AssertSideButtons(TabControl Tabs, Button[] SideButtons, int[] TabIndexes)
        {
            for (int i = 0; i < SideButtons.Length; i++)
            {
                SideButtons[i].PerformClick();
                Assert.Equal(TabIndexes[i], Tabs.SelectedIndex);
                foreach (Button Side in SideButtons)
                {
                    Color Expected = Side == SideButtons[i] ? Class_Function.Public_GetColorStyle_OtherColor() : Class_Function.Public_GetColorStyle_BackColor();
                    Assert.Equal(Expected.ToArgb(), Side.BackColor.ToArgb());
                }
            }
        }

        [Fact]
        public void SideButtonsSelectTheirTabAndTakeTheAccentColour()
        {
            Form_SystemView View = Open(new Form_SystemView());
            // When the OS minor version is 2, the fifth button is expected to select tab 5;
            // otherwise it selects tab 4.
            AssertSideButtons(View.tabControl1, new[] { View.button1, View.button2, View.button3, View.button4, View.button23 }, new[] { 0, 1, 2, 3, Environment.OSVersion.Version.Minor == 2 ? 5 : 4 });
            Form_SystemBoot Boot = Open(new Form_SystemBoot());
            AssertSideButtons(Boot.tabControl1, new[] { Boot.button1, Boot.button2 }, new[] { 0, 1 });
            // Opening Form_SystemBoot and clicking its buttons must not create this folder.
            Assert.False(Directory.Exists("c:\\windows\\gh"));
            Form_RightMenu Menu = Open(new Form_RightMenu());
            AssertSideButtons(Menu.tabControl1, new[] { Menu.button1, Menu.button2 }, new[] { 0, 1 });
        }
    }
}
