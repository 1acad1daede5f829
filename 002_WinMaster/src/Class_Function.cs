/*
 * Static helpers for a Windows Forms tool that changes Windows settings. They show the program's
 * modal dialogs and return the text of the chosen button, and keep settings in INI-format .MCF
 * files through kernel32 profile calls. They also start programs with or without elevation, copy
 * icons out of resource files, and walk or create registry key paths before reading, writing or
 * deleting. The class has no instance fields; shared state lives in Config\MainProgram.MCF and in
 * the registry. The color readers create that file with defaults when it is missing, and the color
 * setters write it and then read it back.
 */
using System;
using System.Text;
using System.Windows.Forms;
using System.Drawing;
using System.Security.Principal;
using System.IO;
using System.Runtime.InteropServices;
using WinMaster.Properties;
using System.Security.AccessControl;
using System.Text.RegularExpressions;
using System.Diagnostics;
using Microsoft.Win32;

namespace WinMaster
{
    /// <summary>
    /// Every member is static, so the class is used without an instance. Many methods catch their
    /// own exceptions and report failure through a return value, a default value or an optional
    /// error box built with PublicDialog_MessageBox.
    /// </summary>
    class Class_Function
    {
        //外部调用池
        private const uint SPI_GETDESKWALLPAPER = 0x0073;
        /// <summary>
        /// Kernel32 profile writer used only by Public_WriteMCFValue, so MCF files are plain INI
        /// text with [Section] headers and key=value lines. The call creates the file when it is
        /// absent but not its folder, which is why the callers create the Config directory first.
        /// The return value is not read anywhere in this class.
        /// </summary>
        [DllImport("kernel32")]
        private static extern long WritePrivateProfileString(string section, string key, string val, string filePath);

        /// <summary>
        /// Reads one key from an INI-format file into retVal, copying at most size minus one
        /// characters plus a terminator. When the section or key is missing it copies def instead.
        /// Public_GetMCFValue passes a 500-character buffer, so a longer stored value comes back
        /// cut short.
        /// </summary>
        [DllImport("kernel32")]
        private static extern int GetPrivateProfileString(string section, string key, string def, System.Text.StringBuilder retVal, int size, string filePath);
        //API区域
        [DllImport("shell32.dll")]
        private static extern Int32 ExtractIconEx(string lpszFile, Int32 niconIndex, ref IntPtr phiconLarge, ref IntPtr phiconSmall, Int32 nIcons);

        /// <summary>
        /// Declared with a StringBuilder so the wallpaper query can fill a caller-owned character
        /// buffer. CharSet.Auto picks the wide-character entry point on current Windows, which
        /// matches how the StringBuilder is marshalled.
        /// </summary>
        [DllImport("user32.dll", CharSet = CharSet.Auto, SetLastError = true)]
        private static extern bool SystemParametersInfo(uint uAction, uint uParam, System.Text.StringBuilder lpvParam, uint init);

        /// <summary>
        /// Releases an icon handle produced by ExtractIconEx. The icon loaders call it only after
        /// Icon.FromHandle(...).ToBitmap() has copied the pixels into a managed Bitmap, because an
        /// Icon made with FromHandle does not own or free the native handle.
        /// </summary>
        [DllImport("user32.dll")]
        private static extern bool DestroyIcon(IntPtr hIcon);
        
        //过程私有调用
        /// <summary>
        /// 公共函数：显示一个类似VB6中的MsgBox风格的窗口
        /// </summary>
        /// <param name="Title">窗口的标题</param>
        /// <param name="Info">窗口中的信息</param>
        /// <param name="ImageType">提示信息类型</param>
        /// <param name="Button1Visible">第一个主按钮是否可见</param>
        /// <param name="Button2Visible">第二个主按钮是否可见</param>
        /// <param name="Button1Text">第一个主按钮的文本值</param>
        /// <param name="Button2Text">第二个主按钮的文本值</param>
        /// <param name="HasCheckBox">是否产生一个复选框</param>
        /// <param name="CheckBoxText">复选框的标题</param>
        /// <param name="FormX">这个窗口的起始位置的X坐标值，当参数StartPositionIsCenterScreen为False时使用</param>
        /// <param name="FormY">这个窗口的起始位置的Y坐标值，当参数StartPositionIsCenterScreen为False时使用</param>
        /// <param name="FormW">这个窗口的自定义大小的宽度，当参数StartPositionIsCenterScreen为False时使用</param>
        /// <param name="FormH">这个窗口的自定义大小的高度，当参数StartPositionIsCenterScreen为False时使用</param>
        /// <param name="StartPositionIsCenterScreen">为True时窗口在屏幕中央显示</param>
        /// <returns>返回用户选择的按钮，并采用对话框风格在用户没选择时强制返回</returns>
        public static string PublicDialog_MessageBox(string Title, string Info, string ImageType, bool Button1Visible, bool Button2Visible, string Button1Text, string Button2Text, bool HasCheckBox, string CheckBoxText,  int FormX, int FormY, int FormW, int FormH ,bool StartPositionIsCenterScreen)
        {
            // A new Form_MessageBoxDialog is built on every call, filled from the arguments, shown
            // modally and disposed. The returned text is read from the form's ChooseButton member
            // after ShowDialog returns, so the set of strings that can come back is decided by
            // that form, not by this method.
            Form_MessageBoxDialog dialog=new Form_MessageBoxDialog();
            // Upper-casing makes the image choice case-insensitive: callers in this class pass
            // "info" and "error" in lower case and still match INFO and ERROR. Any other text, an
            // empty string included, matches no branch and leaves the picture box with its
            // designer image. A null ImageType throws NullReferenceException here, because there
            // is no catch.
            ImageType=ImageType.ToUpper();
            dialog.label_MessageTitle.Text=Title;
            // The same title goes to the label inside the dialog and to the window caption.
            dialog.Text=Title;
            dialog.label_MessageInfo.Text=Info;
            if (ImageType=="ERROR")
            {
                dialog.pictureBox_Image.Image=WinMaster.Properties.Resources.MsgBox_Error;
            }
            else if (ImageType=="INFO")
            {
                dialog.pictureBox_Image.Image=WinMaster.Properties.Resources.MsgBox_Info;
            }
            else if (ImageType=="QUES")
            {
                dialog.pictureBox_Image.Image=WinMaster.Properties.Resources.MsgBox_Ques;
            }
            else if (ImageType=="GANTAN")
            {
                dialog.pictureBox_Image.Image=WinMaster.Properties.Resources.MsgBox_GanTan;
            }
            // Visibility and text are set separately, so a hidden button still carries its text.
            // Every call inside this class passes false for the first button and true for the
            // second with the OK text, which gives a box with a single button.
            dialog.button_B1.Visible=Button1Visible;
            dialog.button_B2.Visible=Button2Visible;
            dialog.button_B1.Text=Button1Text;
            dialog.button_B2.Text=Button2Text;
            // The checkbox is only shown or hidden here. Its checked state is never read back, so
            // this method returns no information about it.
            dialog.checkBox1.Visible = HasCheckBox;
            dialog.checkBox1.Text=CheckBoxText;
            // Every call inside this class passes true with all four position numbers zero, so
            // those calls always take the centered-screen branch and the numbers are not used.
            if (StartPositionIsCenterScreen)
            {
                dialog.StartPosition = FormStartPosition.CenterScreen;
            }
            else
            {
                // Manual start position is needed for the Location on the next line to take
                // effect. With any other start position, Windows Forms picks its own place when
                // the form is shown.
                dialog.StartPosition = FormStartPosition.Manual;
                // The dialog is centered over the caller's rectangle. With FormX = 100, FormW =
                // 800 and a 400-pixel-wide dialog, X = 100 + (800 - 400) / 2 = 300. Y works the
                // same way from FormY and FormH, and integer division drops any half pixel. A
                // dialog wider than FormW gives a negative offset and is placed left of FormX.
                dialog.Location=new Point(FormX+(FormW-dialog.Size.Width)/2,FormY+(FormH-dialog.Size.Height)/2);
            }
            // ShowDialog blocks until the form closes. Its DialogResult is ignored because the
            // chosen button is taken from ChooseButton instead.
            dialog.ShowDialog();
            string ChooseButton = dialog.ChooseButton;
            // A form shown with ShowDialog is not disposed when it closes, so it is released here
            // once its result has been read into the local.
            dialog.Dispose();
            return ChooseButton;
        }
        /// <summary>
        /// 获取当前用户的壁纸
        /// </summary>
        /// <returns>当前用户的壁纸路径</returns>
        public static string Public_GetDesktopWallpaper()
        {
            // The buffer holds 200 characters, and the same 200 goes in as uParam, which for this
            // query is the buffer size in characters. A wallpaper path longer than that does not
            // fit.
            StringBuilder s = new StringBuilder(200);
            // The boolean result is discarded, so the method returns whatever the buffer holds
            // afterwards, which is an empty string if nothing was written into it.
            SystemParametersInfo(SPI_GETDESKWALLPAPER, 200, s, 0);
            return s.ToString();
        }
        /// <summary>
        /// 当需要一个这个功能正在开发中的提示时，调用
        /// </summary>
        public static void Public_FunctionsAreDesign()
        {
            // A fixed, screen-centered info box with only the second button visible. The chosen
            // button text is dropped, because only acknowledgement is expected.
            PublicDialog_MessageBox("功能正在开发之中", "该功能正在开发之中,敬请期待", "INFO", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
        }
        /// <summary>
        /// 判断程序是否以管理员身份启动
        /// </summary>
        /// <returns>判断结果</returns>
        public static bool Public_IsRunAsAdmin()
        {
            // The check uses the token of the running process. With User Account Control, an
            // administrator account running unelevated gets false here, because its filtered token
            // does not carry the Administrators role.
            WindowsIdentity Current = WindowsIdentity.GetCurrent();
            WindowsPrincipal RunAs = new WindowsPrincipal(Current);
            return RunAs.IsInRole(WindowsBuiltInRole.Administrator);
        }
        /// <summary>
        /// 创建RunAsAdmin.vbs文件
        /// </summary>
        public static void Public_CreateRunAsAdminVBS()
        {
            // The script text comes from the embedded RunAsAdmin resource and is written out again
            // on every call, so any edited copy on disk is replaced.
            string Content = Resources.RunAsAdmin;
            // The Programs folder under the startup path is created first because StreamWriter
            // does not create missing directories.
            if (System.IO.Directory.Exists(Application.StartupPath+"\\Programs")==false)
            {
                System.IO.Directory.CreateDirectory(Application.StartupPath + "\\Programs");
            }
            // File.Delete does nothing when the file is absent, so the first run needs no
            // existence check. Deleting first matters because the writer below is opened in append
            // mode and would otherwise add the script after an older copy.
            System.IO.File.Delete(Application.StartupPath + "\\Programs\\RunAsAdmin.vbs");
            // Encoding.Unicode writes UTF-16 little-endian text with a byte-order mark at the
            // start of the new file.
            System.IO.StreamWriter Sw = new StreamWriter(Application.StartupPath + "\\Programs\\RunAsAdmin.vbs", true, Encoding.Unicode);
            Sw.Write(Content);
            // Flush and then Close commit the text and release the file. No exception is caught in
            // this method, so an I/O failure reaches the caller.
            Sw.Flush();
            Sw.Close();
        }
        /// <summary>
        /// 公共命令：启动程序或文档
        /// </summary>
        /// <param name="AppPath">程序或文档位置</param>
        /// <param name="AppArgs">启动参数</param>
        /// <param name="IsHidden">程序是否隐藏窗口启动</param>
        /// <param name="IsRunAsAdmin">是否器用管理员权限启动</param>
        /// <param name="HasErrorBox">启动出现错误时，是否产生一个错误提示窗口</param>
        /// <param name="WaitForExit">是否等待程序退出</param>
        /// <returns>操作是否成功(等待程序退出时，程序的退出代码不为0即为失败)</returns>
        public static bool Public_ShellPrograms(string AppPath, string AppArgs, bool IsHidden, bool IsRunAsAdmin, bool HasErrorBox, bool WaitForExit)
        {
            // Starts AppPath through Process.Start with the verb "open", or "runas" when
            // IsRunAsAdmin is true. It returns true on a start that does not wait. When waiting,
            // it returns true for exit code 0 or when no Process object came back. Any exception
            // gives false, optionally with a dialog. IsVista is fixed at true, so the second
            // branch below runs whenever IsRunAsAdmin is true, and IsHidden is not read anywhere
            // in the body.
            bool IsVista=true;
            try
            {
                // The non-elevated path. AppPath and AppArgs are passed through as they are, so
                // callers must quote arguments themselves, as Public_CreateLink does.
                if (IsRunAsAdmin == false)
                {
                    ProcessStartInfo StartInfo = new ProcessStartInfo();
                    Process Start;
                    // The open verb asks the shell for the file's default action, so AppPath can
                    // name a document as well as an executable.
                    StartInfo.Verb = "open";
                    StartInfo.Arguments = AppArgs;
                    StartInfo.FileName = AppPath;
                    if (WaitForExit==true)
                    {
                        // Process.Start can return null when the shell passes the file to a
                        // process that is already running. The null-conditional call then skips
                        // the wait.
                        Start = Process.Start(StartInfo);
                        Start?.WaitForExit();
                        // Exit code 0 or a missing Process object counts as success. For example,
                        // a program that exits with 3 gives false, and a document handed to an
                        // already running viewer gives true.
                        return Start == null || Start.ExitCode == 0;
                    }
                    else
                    {
                        // Without waiting, the Process object is dropped straight away, and the
                        // method reaches the final return true as soon as the start did not throw.
                        Start = Process.Start(StartInfo);
                    }
                }
                else
                {
                    // IsVista is true and this block is entered only when IsRunAsAdmin is true, so
                    // the comparison holds on every path into it.
                    if (IsRunAsAdmin==IsVista)
                    {
                    ProcessStartInfo StartInfo = new ProcessStartInfo();
                    Process Start;
                    // The runas verb asks Windows to start the target elevated, which brings up
                    // the consent prompt. Declining it makes Process.Start throw, and the catch
                    // below handles that case.
                    StartInfo.Verb = "runas";
                    StartInfo.Arguments = AppArgs;
                    StartInfo.FileName = AppPath;
                    if (WaitForExit == true)
                    {
                        Start = Process.Start(StartInfo);
                        // The same waiting and null rules as the non-elevated branch apply to the
                        // elevated process.
                        Start?.WaitForExit();
                        return Start == null || Start.ExitCode == 0;
                    }
                    else
                    {
                        Start = Process.Start(StartInfo);
                    }
                    }
                }
                // Reached after a start that did not wait, in either branch.
                return true;
            }
            catch (Exception ex)
            {
                // With HasErrorBox false, every exception is swallowed silently and the caller
                // only sees false.
                if (HasErrorBox == true)
                {
                    // The exception message is compared with one fixed localized text. When it
                    // matches, a milder info box is shown instead of the error box. Systems whose
                    // message text differs fall through to the error box.
                    if (ex.Message.ToString()=="操作已被用户取消。")
                    {
                        PublicDialog_MessageBox("运行程序", "您已经取消指定程序的运行", "info", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                    }
                    else
                    {
                        // ex.ToString() puts the exception type, message and stack trace into the
                        // dialog, not only the message.
                        PublicDialog_MessageBox("运行程序错误", "运行程序出现错误:" + ex.ToString(), "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                    }
                }
                // Any exception gives false, whether or not a box was shown.
                return false;
            }
        }
        /// <summary>
        /// 公共过程：打开一个用户指定资源文件的图标
        /// </summary>
        /// <param name="FormX">这个窗口的起始位置的X坐标值</param>
        /// <param name="FormY">这个窗口的起始位置的Y坐标值</param>
        /// <param name="FormW">这个窗口的自定义大小的宽度</param>
        /// <param name="FormH">这个窗口的自定义大小的高度</param>
        public static string PublicDialog_ChooseIconFormResourcesFile(int FormX, int FormY, int FormW, int FormH)
        {
            // A new icon-chooser form is shown modally and disposed after its two result members
            // are read.
            Form_ChooseIconDialog dialog = new Form_ChooseIconDialog();
            // The form is centered over the caller's rectangle with the same formula as the
            // message box. StartPosition is not set in this method, so whether this Location is
            // used depends on the StartPosition the form itself carries.
            dialog.Location=new Point(FormX+(FormW-dialog.Size.Width)/2,FormY+(FormH-dialog.Size.Height)/2);
            dialog.ShowDialog();
            // The result has the "file,index" shape that the icon loaders split at the last comma;
            // for example, file C:\x.dll and index 3 give "C:\x.dll,3". Nothing checks how the
            // dialog was closed, so the text is built from whatever values the form holds at that
            // point.
            string OpenFile = dialog.IconFile + "," + dialog.IconIndex.ToString();
            dialog.Dispose();
            return OpenFile;
        }
        /// <summary>
        /// 公共函数：从指定的用户配置文件中获取指定的字符串值
        /// </summary>
        /// <param name="Section">区域</param>
        /// <param name="Key">键</param>
        /// <param name="DefaultValue">如果所给出的信息无法获取到时的默认值</param>
        /// <param name="ConvertSystemVar">是否将系统环境变量转换为程序真正取值[*]</param>
        /// <param name="MCFFile">MCF文件的位置</param>
        public static string Public_GetMCFValue(string Section, string Key, string DefaultValue, bool ConvertSystemVar, string MCFFile)
        {
            // A missing file returns DefaultValue untouched, with no environment-variable
            // conversion. A file that exists but lacks the key also yields DefaultValue (copied by
            // the API), and that copy is converted when ConvertSystemVar is true. The two cases
            // can therefore differ for a default such as "%TEMP%".
            if (File.Exists(MCFFile) ==true)
            {
                // The 500-character buffer sets the longest value this method can return, 499
                // characters.
                StringBuilder stringBuilder = new System.Text.StringBuilder(500);
                GetPrivateProfileString(Section,Key, DefaultValue, stringBuilder, 500, MCFFile);
                string Value = stringBuilder.ToString();
                // Expansion runs on the read value only. For example, a stored "%windir%\x.exe"
                // comes back with the windir value in place of the %windir% token.
                if (ConvertSystemVar==true)
                {
                    Value = Public_ConvertSystemVarToTrueLocation(Value);
                }
                return Value;
            }
            else
            {
                return DefaultValue ;
            }
        }
        /// <summary>
        /// 公共函数：向指定的用户配置文件中写入指定的字符串值
        /// </summary>
        /// <param name="Section">区域</param>
        /// <param name="Key">键</param>
        /// <param name="Value">值</param>
        /// <param name="FileType">指定的文件类型，如果是配置文件,那么应该使用CON</param>
        /// <param name="ConvertSystemVarToTrueLocation">是否将系统环境变量值转换为真正的数值[*]</param>
        /// <param name="MCFFile">MCF文件的位置</param>
        public static void Public_WriteMCFValue(string Section, string Key, string Value, string FileType, bool ConvertSystemVarToTrueLocation, string MCFFile)
        {
            // Every write also stamps MainInfo with the running program's ProductVersion and the
            // given FileType. Public_VerifyMCFConfigFile later accepts a file only when both
            // match, so a file last written by a program with another ProductVersion fails
            // verification.
            WritePrivateProfileString( "MainInfo", "MagicGearVersion", Application.ProductVersion.ToString(),MCFFile);
            WritePrivateProfileString("MainInfo", "FileType", FileType, MCFFile);
            // Conversion applies to the value only, never to Section or Key. With it on,
            // "%TEMP%\a.txt" is stored with the variable's current value in place of %TEMP%.
            string NewWriteValue = Value;
            if (ConvertSystemVarToTrueLocation == true)
            {
                NewWriteValue = Public_ConvertSystemVarToTrueLocation(NewWriteValue);
            }
            // The section and key are created when absent, and an existing key is overwritten in
            // place. The stamps above are written first, so a failed value write still leaves a
            // freshly stamped file.
            WritePrivateProfileString(Section,Key, NewWriteValue,MCFFile);
        }
        /// <summary>
        /// 公共函数：验证所给的MCF文件
        /// </summary>
        /// <param name="MCFFile">文件位置</param>
        /// <param name="FileType">指定的MCF文件类型</param>
        /// <param name="HasErrorBox">是否在有错误时产生一个消息框</param>
        /// <returns>判断定义</returns>
        public static bool Public_VerifyMCFConfigFile(string MCFFile, string FileType, bool HasErrorBox)
        {
            bool Verified = false;
            try
            {
                // Both keys are read with an empty default and no conversion. A missing file or
                // key therefore gives "" and fails unless the expected value is itself empty, and
                // a null FileType throws on ToUpper and lands in the catch.
                if (Public_GetMCFValue("MainInfo", "MagicGearVersion", "", false, MCFFile) == Application.ProductVersion && Public_GetMCFValue("MainInfo", "FileType", "", false, MCFFile).ToUpper() == FileType.ToUpper())
                {
                    Verified = true;
                }
                // The same message is shown for a mismatch and for an exception, so the box does
                // not say which one happened.
                if (HasErrorBox == true && Verified == false)
                {
                    PublicDialog_MessageBox("无法读取配置文件的信息", "无法从该配置文件获取必要的信息，请指定正确的文件。", "error", false, true, "", "确定", false, "", 0,0,0,0,true);
                }
                return Verified;
            }
            catch
            {
                // The catch mirrors the normal path: an optional box and false.
                if (HasErrorBox == true)
                {
                    PublicDialog_MessageBox("无法读取配置文件的信息", "无法从该配置文件获取必要的信息，请指定正确的文件。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                }
                return false;
            }
        }
        /// <summary>
        /// 公共函数：从配置文件中获取背景颜色信息
        /// </summary>
        /// <returns>返回相应的颜色</returns>
        public static Color Public_GetColorStyle_BackColor()
        {
            // Both color readers share one layout in Config\MainProgram.MCF: sections
            // BackColorStyle and OtherColorStyle, each holding ColorR, ColorG, ColorB and
            // ColorIndex. Whichever reader runs first on a fresh install seeds all eight keys, so
            // the other reader then finds the file and skips seeding.
            int R,G,B;
            try
            {
                // The folder must exist before the first profile write, because the kernel32
                // writer creates the file but not its directory.
                if (System.IO.Directory.Exists(Application.StartupPath+@"\Config")==false)
                {
                    System.IO.Directory.CreateDirectory(Application.StartupPath+@"\Config");
                }
                // Seeding runs only when the file is missing. A file that exists but lacks these
                // keys is left as it is, and the reads below then fall back to their per-key
                // defaults.
                if (System.IO.File.Exists(Application.StartupPath+@"\Config\MainProgram.MCF")==false)
                {
                    // Each seed write also stamps MainInfo, so the seeded file carries FileType
                    // Config and the current version and passes Public_VerifyMCFConfigFile for
                    // that type.
                    Public_WriteMCFValue("BackColorStyle", "ColorR", "44", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("BackColorStyle", "ColorG", "44", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("BackColorStyle", "ColorB", "44", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("BackColorStyle", "ColorIndex", "1", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("OtherColorStyle", "ColorR", "183", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("OtherColorStyle", "ColorG", "96", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("OtherColorStyle", "ColorB", "9", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("OtherColorStyle", "ColorIndex", "1", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                }
                // The read uses a lower-case .mcf extension. Windows file names are
                // case-insensitive, so it reaches the file seeded above. Convert.ToInt32 throws on
                // text such as "" or "abc", and the catch then returns the default 44, 44, 44.
                R = Convert.ToInt32(Public_GetMCFValue("BackColorStyle", "ColorR", "44", false, Application.StartupPath + @"\Config\MainProgram.mcf"));
                G = Convert.ToInt32(Public_GetMCFValue("BackColorStyle", "ColorG", "44", false, Application.StartupPath + @"\Config\MainProgram.mcf"));
                B = Convert.ToInt32(Public_GetMCFValue("BackColorStyle", "ColorB", "44", false, Application.StartupPath + @"\Config\MainProgram.mcf"));
                // A single channel above 205 replaces all three: a stored 210, 30, 30 becomes 44,
                // 44, 44. A negative channel passes this test, but Color.FromArgb throws for
                // values outside 0 to 255, and the catch turns that into the same default.
                if (R>205||G>205||B>205)
                {
                    R=44;
                    G=44;
                    B=44;
                }
                return Color.FromArgb(R, G, B);
            }
            catch
            {
                // Any failure while creating the folder, seeding, reading or parsing ends here
                // with the fixed default color.
                return Color.FromArgb(44, 44, 44);
            }
        }
        /// <summary>
        /// 公共函数：从配置文件中获取暗色区背景的颜色信息
        /// </summary>
        /// <returns>返回相应的颜色</returns>
        public static Color Public_GetColorStyle_OtherColor()
        {
            // Same flow as the background reader, seeding the identical eight keys, but it reads
            // OtherColorStyle and falls back to 183, 96, 9.
            int R, G, B;
            try
            {
                if (System.IO.Directory.Exists(Application.StartupPath + @"\Config") == false)
                {
                    System.IO.Directory.CreateDirectory(Application.StartupPath + @"\Config");
                }
                // Whichever of the two readers runs first does the seeding, so the file's contents
                // do not depend on the order of first use.
                if (System.IO.File.Exists(Application.StartupPath + @"\Config\MainProgram.MCF") == false)
                {
                    Public_WriteMCFValue("BackColorStyle", "ColorR", "44", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("BackColorStyle", "ColorG", "44", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("BackColorStyle", "ColorB", "44", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("BackColorStyle", "ColorIndex", "1", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("OtherColorStyle", "ColorR", "183", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("OtherColorStyle", "ColorG", "96", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("OtherColorStyle", "ColorB", "9", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                    Public_WriteMCFValue("OtherColorStyle", "ColorIndex", "1", "Config", false, Application.StartupPath + @"\Config\MainProgram.MCF");
                }
                // Each channel's per-key default matches the seeded value, so a missing key and a
                // fresh file give the same color.
                R = Convert.ToInt32(Public_GetMCFValue("OtherColorStyle", "ColorR", "183", false, Application.StartupPath + @"\Config\MainProgram.mcf"));
                G = Convert.ToInt32(Public_GetMCFValue("OtherColorStyle", "ColorG", "96", false, Application.StartupPath + @"\Config\MainProgram.mcf"));
                B = Convert.ToInt32(Public_GetMCFValue("OtherColorStyle", "ColorB", "9", false, Application.StartupPath + @"\Config\MainProgram.mcf"));
                // The 205 ceiling applies here too: a stored 183, 220, 9 is replaced as a whole by
                // 183, 96, 9, not per channel.
                if (R > 205 || G > 205 || B > 205)
                {
                    R = 183;
                    G = 96;
                    B = 9;
                }
                return Color.FromArgb(R, G, B);
            }
            catch
            {
                // Any parse or I/O failure returns the fixed 183, 96, 9.
                return Color.FromArgb(183, 96, 9);
            }
        }
        /// <summary>
        /// 公共函数：显示一个类似于Vista引导程序中的带有选择的对话框
        /// </summary>
        /// <param name="TaskTitle">实体任务名</param>
        /// <param name="TaskInfo">实体任务的简要描述</param>
        /// <param name="TaskImgWithIndex">实体任务的头像路径(文件+索引)</param>
        /// <param name="Task1Title">任务1的任务名</param>
        /// <param name="Task1Info">任务1的简要描述</param>
        /// <param name="Task1ImgWithIndex">任务1的头像路径(文件+索引)</param>
        /// <param name="Task2Title">任务2的任务名</param>
        /// <param name="Task2Info">任务2的简要描述</param>
        /// <param name="Task2ImgWithIndex">任务2的头像路径(文件+索引)</param>
        /// <param name="HasCheckBox">是否产生一个复选框</param>
        /// <param name="CheckBoxText">复选框的标题</param>
        /// <param name="FormX">这个窗口的起始位置的X坐标值</param>
        /// <param name="FormY">这个窗口的起始位置的Y坐标值</param>
        /// <param name="FormW">这个窗口的自定义大小的宽度</param>
        /// <param name="FormH">这个窗口的自定义大小的高度</param>
        /// <returns>回调的对话框结果</returns>
        public static string  PublicDialog_TwoTasksChoose(string TaskTitle, string TaskInfo, string TaskImgWithIndex, string Task1Title, string Task1Info, string Task1ImgWithIndex,string Task2Title,string Task2Info,string Task2ImgWithIndex, bool HasCheckBox, string CheckBoxText,int FormX, int FormY, int FormW, int FormH)
        {
            // Builds a modal two-choice form from text and "file,index" icon strings, shows it,
            // and returns its ChooseButton text after disposal. The header icon goes straight into
            // a picture box, and the two task icons go into imageList1 for the buttons.
            Form_TwoTasksChooseDialog dialog = new Form_TwoTasksChooseDialog();
            dialog.label_MessageTitle.Text = TaskTitle;
            dialog.Text = TaskTitle;
            dialog.label1.Text = TaskInfo;
            // The picture-box loader has its own fallback, so a bad TaskImgWithIndex shows icon 0
            // of MGRES.DLL instead of failing the dialog.
            Public_LoadIconsFormResourcesFileToPictureBox(TaskImgWithIndex,dialog.pictureBox_Image);
            // Both task titles are prefixed with the same four spaces before they are placed on
            // the buttons.
            dialog.button1.Text = "    " + Task1Title;
            dialog.label2.Text = Task1Info;
            dialog.label3.Text = Task2Info;
            dialog.button2.Text = "    " + Task2Title;
            // The order matters: ImageIndex 0 and 1 below assume task 1's icon lands first and
            // task 2's second. That holds only if imageList1 held no images before these calls.
            // Each loader adds one image on its normal path and one on its fallback path.
            Public_LoadIconsFormResourcesFileToImagesList(Task1ImgWithIndex, dialog.imageList1);
            Public_LoadIconsFormResourcesFileToImagesList(Task2ImgWithIndex, dialog.imageList1);
            // If either load threw past its fallback, the image list is shorter than these indexes
            // expect.
            dialog.button1.ImageIndex = 0;
            dialog.button2.ImageIndex= 1;
            // Centered over the caller's rectangle like the other dialogs. StartPosition is not
            // set here, so the form's own setting decides whether Location is used.
            dialog.Location = new Point(FormX + (FormW - dialog.Size.Width) / 2, FormY + (FormH - dialog.Size.Height) / 2);
            dialog.checkBox1.Visible = HasCheckBox;
            dialog.checkBox1.Text = CheckBoxText;
            // ShowDialog blocks, and the checkbox state is not read afterwards.
            dialog.ShowDialog();
            string ChooseButton = dialog.ChooseButton;
            dialog.Dispose();
            return ChooseButton;
        }
        /// <summary>
        /// 公共过程：从特定资源文件中加载图标到指定的图像列表中
        /// </summary>
        /// <param name="FileLocationWithIndex">资源文件位置</param>
        /// <param name="ImageListC">图像列表</param>
        public static void Public_LoadIconsFormResourcesFileToImagesList (string FileLocationWithIndex,ImageList ImageListC)
        {
            // Parses "file,index" at the last comma, so a path that itself contains commas still
            // works: "C:\a,b\x.dll,5" gives file C:\a,b\x.dll and index 5. The large icon is
            // copied into a Bitmap and appended to ImageListC, and both native handles are then
            // freed.
            try
            {
                string FileLocation;
                // With no comma, the file falls back to ImagesLib.DLL beside the executable. The
                // whole string is then parsed as the index, because Substring(-1 + 1) is the full
                // text: "7" means icon 7 of ImagesLib.DLL.
                if (FileLocationWithIndex.LastIndexOf(",") == -1)
                {
                    FileLocation = Application.StartupPath + "\\ImagesLib.DLL";
                }
                else
                {
                    // Everything before the last comma is the file.
                    FileLocation = FileLocationWithIndex.Substring(0, FileLocationWithIndex.LastIndexOf(","));
                }
                // Expansion is tried only when the literal path does not exist.
                // "%windir%\explorer.exe,0" is expanded, while an existing path is used as
                // written.
                if (System.IO.File.Exists(FileLocation) == false)
                {
                    FileLocation = Public_ConvertSystemVarToTrueLocation(FileLocation);
                }
                // The parameter is reused to hold just the index text after the last comma.
                FileLocationWithIndex = FileLocationWithIndex.Substring(FileLocationWithIndex.LastIndexOf(",") + 1);
                // A non-numeric or empty index makes Convert.ToInt32 throw, which sends control to
                // the fallback.
                int Index = Convert.ToInt32(FileLocationWithIndex);
                IntPtr pOutLarge = IntPtr.Zero;
                IntPtr pOutSmall = IntPtr.Zero;
                ExtractIconEx(FileLocation, -1, ref pOutLarge, ref pOutSmall, 1);
                // This call asks for the icon at Index into the two handles. If pOutLarge is still
                // zero afterwards, Icon.FromHandle throws and the fallback runs.
                ExtractIconEx(FileLocation, Index, ref pOutLarge, ref pOutSmall, 1);
                // ToBitmap copies the pixels into a managed Bitmap, so the native handle can be
                // destroyed on the next lines without affecting the stored image.
                ImageListC.Images.Add(Icon.FromHandle(pOutLarge).ToBitmap());
                // Both handles are freed, including the small icon, which is never used.
                DestroyIcon(pOutLarge);
                DestroyIcon(pOutSmall);
            }
            catch
            {
                // The fallback always uses icon 0 of MGRES.DLL in the startup folder. It has no
                // catch of its own, so if that file yields no icon, Icon.FromHandle throws and the
                // exception leaves this method.
                IntPtr pOutLarge = IntPtr.Zero;
                IntPtr pOutSmall = IntPtr.Zero;
                ExtractIconEx(Application.StartupPath + "\\MGRES.DLL", -1, ref pOutLarge, ref pOutSmall, 1);
                ExtractIconEx(Application.StartupPath + "\\MGRES.DLL", 0, ref pOutLarge, ref pOutSmall, 1);
                ImageListC.Images.Add(Icon.FromHandle(pOutLarge).ToBitmap());
                DestroyIcon(pOutLarge);
                DestroyIcon(pOutSmall);
            }
        }
        /// <summary>
        /// 公共过程：从特定资源文件中加载图标到指定的图像盒子中
        /// </summary>
        /// <param name="FileLocationWithIndex">资源文件位置</param>
        /// <param name="PictureBoxC">图像盒子</param>
        public static void Public_LoadIconsFormResourcesFileToPictureBox(string FileLocationWithIndex, PictureBox PictureBoxC)
        {
            // Same parsing and fallback as the image-list loader, but the bitmap replaces
            // PictureBoxC.Image instead of being appended, so repeated calls do not add up. The
            // earlier image is not disposed here.
            try
            {
                string FileLocation;
                if (FileLocationWithIndex.LastIndexOf(",") == -1)
                {
                    FileLocation = Application.StartupPath + "\\ImagesLib.DLL";
                }
                else
                {
                    FileLocation = FileLocationWithIndex.Substring(0, FileLocationWithIndex.LastIndexOf(","));
                }
                if (System.IO.File.Exists(FileLocation) == false)
                {
                    FileLocation = Public_ConvertSystemVarToTrueLocation(FileLocation);
                }
                FileLocationWithIndex = FileLocationWithIndex.Substring(FileLocationWithIndex.LastIndexOf(",") + 1);
                int Index = Convert.ToInt32(FileLocationWithIndex);
                IntPtr pOutLarge = IntPtr.Zero;
                IntPtr pOutSmall = IntPtr.Zero;
                ExtractIconEx(FileLocation, -1, ref pOutLarge, ref pOutSmall, 1);
                ExtractIconEx(FileLocation, Index, ref pOutLarge, ref pOutSmall, 1);
                // The Bitmap copy is taken before DestroyIcon, so the picture box keeps a valid
                // image once the handle is gone.
                PictureBoxC.Image=Icon.FromHandle(pOutLarge).ToBitmap();
                DestroyIcon(pOutLarge);
                DestroyIcon(pOutSmall);
            }
            catch
            {
                IntPtr pOutLarge = IntPtr.Zero;
                IntPtr pOutSmall = IntPtr.Zero;
                ExtractIconEx(Application.StartupPath + "\\MGRES.DLL", -1, ref pOutLarge, ref pOutSmall, 1);
                ExtractIconEx(Application.StartupPath + "\\MGRES.DLL", 0, ref pOutLarge, ref pOutSmall, 1);
                PictureBoxC.Image = Icon.FromHandle(pOutLarge).ToBitmap();
                DestroyIcon(pOutLarge);
                DestroyIcon(pOutSmall);
            }
        }
        /// <summary>
        /// 公共函数：转换在地址中的系统环境变量到真实的数值
        /// </summary>
        /// <param name="HasVarStrings">带系统环境变量的字符串</param>
        /// <returns>转换后的字符串</returns>
        public static string Public_ConvertSystemVarToTrueLocation(string HasVarStrings)
        {
            // Expands exactly one %NAME% pair. Text with zero, one, three or more percent signs
            // comes back unchanged, and so does text that already names an existing file.
            try
            {
                // Percent signs are counted with Regex, and "%" has no special meaning in a .NET
                // regex, so each literal sign counts once.
                int PercentCount = Regex.Matches(HasVarStrings, "%").Count;
                // The existence test keeps a real file whose name contains two percent signs from
                // being rewritten.
                if (PercentCount == 2 && System.IO.File.Exists(HasVarStrings) == false)
                {
                    // For "%windir%\notepad.exe", VarStart = 0 and VarEnd = 7, so the length
                    // VarEnd - (VarStart - 1) = 8 covers "%windir%" with both signs. The two signs
                    // need not be adjacent to the text's start: "C:\%X%\y" works the same way.
                    int VarStart = HasVarStrings.IndexOf("%");
                    int VarEnd = HasVarStrings.LastIndexOf("%");
                    string VarName = HasVarStrings.Substring(VarStart, VarEnd - (VarStart - 1));
                    // Removing the signs leaves the bare name, for example "windir", for the
                    // environment lookup.
                    VarName = VarName.Replace("%", "");
                    string VarValue = Environment.GetEnvironmentVariable(VarName);
                    // An unset or empty variable leaves the input as written, so the token is kept
                    // rather than erased.
                    if (string.IsNullOrEmpty(VarValue))
                    {
                        return HasVarStrings;
                    }
                    // Replace swaps every occurrence of the token, but with only two percent signs
                    // in the text there is exactly one.
                    return HasVarStrings.Replace(HasVarStrings.Substring(VarStart, VarEnd - (VarStart - 1)), VarValue);
                }
                else
                {
                    return HasVarStrings;
                }
            }
            catch
            {
                // A null input makes Regex.Matches throw, and the catch hands the same null back.
                return HasVarStrings;
            }
        }
        /// <summary>
        /// 公共函数：得到一个没有文件路径的Dll，Exe等资源文件的真实途径
        /// </summary>
        public static string Public_FileLocationWithoutFullTrueLocation(string FileString)
        {
            // Resolves a bare name by probing three places in order: as given (relative to the
            // current directory), the System folder, then the folder in the windir environment
            // variable. The first hit wins, and with no hit the input is returned unchanged.
            // "notepad.exe" absent from the current directory but present in the System folder
            // comes back as the System folder path.
            try
            {
                string NewFileString=FileString;
                // A name that already exists as given is kept as it is; the empty branch stops the
                // other two probes.
                if (System.IO.File.Exists(FileString)==true)
                {
                }
                else if (System.IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.System) + "\\" + FileString) == true)
                {
                    // Only the System folder lookup is used for this probe, not the full search
                    // path.
                    NewFileString = Environment.GetFolderPath(Environment.SpecialFolder.System) + "\\" + FileString;
                }
                else if (System.IO.File.Exists(Environment.GetEnvironmentVariable("windir") + "\\" + FileString) == true)
                {
                    // The windir value is read from the environment each time.
                    NewFileString = Environment.GetEnvironmentVariable("windir") + "\\" + FileString;
                }
                return NewFileString;
            }
            catch
            {
                return FileString;
            }
        }
        /// <summary>
        /// 公共过程：得到注册表信息
        /// </summary>
        /// <param name="SubKeys">注册表子键组合</param>
        /// <param name="KeyName">注册表子键键名</param>
        /// <param name="DefaultValue">默认值</param>
        /// <param name="ConvertSystemVar">是否要将系统环境变量值转换为真正的数值</param>
        /// <param name="IfNotLoadSubKeysThenGoToError">如果尝试加载子键失败时是否要导致错误发生(当参数HasErrorBox为真时起影响)</param>
        /// <param name="HasErrorBox">当有错误发生时是否要报错(当参数IfNotLoadSubKeysThenGoToError为真起影响)</param>
        /// <returns>读取的字符串</returns>
        public static string Public_RegistryOperat_GetValue(RegistryKey RootKey,string[] SubKeys, string KeyName,string DefaultValue, bool ConvertSystemVar, bool IfNotLoadSubKeysThenGoToError, bool HasErrorBox)
        {
            // Walks SubKeys from the first element down, creating each missing level unless
            // IfNotLoadSubKeysThenGoToError is true. It then opens the full path for writing and
            // reads KeyName, falling back to DefaultValue. A read can therefore leave new empty
            // keys in the registry.
            try
            {
                string SubKeyName="";
                //加载直接原始子键和创建自由的新子键
                for (int iV = 1; iV <= SubKeys.Length; iV++)
                {
                    // Trace for {"Software","A","B"}: iV = 1 checks Software. iV = 2 sets
                    // SubKeyName to "\A", checks "Software\A" and creates A under Software. iV = 3
                    // sets it to "\A\B", checks "Software\A\B" and creates B under "Software\A".
                    // Afterwards SubKeys[0] + SubKeyName is the full path. The counter is 1-based,
                    // so SubKeys[iV - 1] is the current element.
                    if (iV==1)
                    {
                        // Without the writable flag, OpenSubKey opens read-only and returns null
                        // for a missing key. An empty SubKeys array skips the loop, and SubKeys[0]
                        // below then throws and lands in the catch.
                        if (null==RootKey.OpenSubKey(SubKeys[0]))
                        {
                            // When this flag is true, the error box appears whatever HasErrorBox
                            // says. The default, converted if asked, is returned without creating
                            // anything.
                            if (IfNotLoadSubKeysThenGoToError==true)
                            {
                                PublicDialog_MessageBox("无法读取注册表信息", "无法从指定的注册表中获取信息，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                                    string NewReturnValueString = DefaultValue;
                                    if (ConvertSystemVar == true)
                                    {
                                        NewReturnValueString = Public_ConvertSystemVarToTrueLocation(NewReturnValueString);
                                    }
                                    return NewReturnValueString;
                            }
                            // Creating on the root both makes and opens the key. The returned key
                            // object is not kept.
                            RootKey.CreateSubKey(SubKeys[0]);
                        }
                    }
                    else
                    {
                        // SubKeyName grows by one backslash-prefixed element per level, which is
                        // why the full path is always SubKeys[0] followed by SubKeyName.
                        SubKeyName = SubKeyName + "\\" + SubKeys[iV - 1];
                        if (null == RootKey.OpenSubKey(SubKeys[0] + SubKeyName))
                        {
                            if (IfNotLoadSubKeysThenGoToError == true)
                            {
                                PublicDialog_MessageBox("无法读取注册表信息", "无法从指定的注册表中获取信息，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                                string NewReturnValueString = DefaultValue;
                                if (ConvertSystemVar == true)
                                {
                                    NewReturnValueString = Public_ConvertSystemVarToTrueLocation(NewReturnValueString);
                                }
                                return NewReturnValueString;
                            }
                            // Level 2's parent is SubKeys[0] itself. Deeper levels find the parent
                            // by cutting SubKeyName at its last backslash. The parent is opened
                            // writable because CreateSubKey needs write access on it.
                            switch (iV)
                            {
                                case 2:
                                    // For iV = 2, SubKeyName holds only one element, so it has no
                                    // inner backslash to cut at.
                                    RootKey.OpenSubKey(SubKeys[0],true).CreateSubKey(SubKeys[iV - 1]);
                                    break;
                                default:
                                    // With SubKeyName "\A\B", the cut gives "\A", so the parent is
                                    // SubKeys[0] + "\A" and B is created under it.
                                    RootKey.OpenSubKey(SubKeys[0] + SubKeyName.Substring(0, SubKeyName.LastIndexOf("\\")),true).CreateSubKey(SubKeys[iV - 1]);
                                    break;
                            }
                        }
                    }
                }
                // The full path is opened writable even for a read, so read access alone is not
                // enough. A refusal throws, and a null key throws on GetValue; both end in the
                // catch. GetValue returns DefaultValue when KeyName is absent, and ToString turns
                // a DWORD into decimal text, so 1 becomes "1".
                string ReturnValueString = RootKey.OpenSubKey(SubKeys[0] + SubKeyName, true).GetValue(KeyName,DefaultValue).ToString();
                if (ConvertSystemVar == true)
                {
                    ReturnValueString = Public_ConvertSystemVarToTrueLocation(ReturnValueString);
                }
                return ReturnValueString;
            }
            catch
            {
                // Here, unlike the walk above, HasErrorBox alone decides whether a box appears.
                if (HasErrorBox == true)
                {
                    PublicDialog_MessageBox("无法读取注册表信息", "无法从指定的注册表中获取信息，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0,0, true);
                }
                // The default is converted the same way a read value would be, so callers get one
                // shape of result either way.
                string NewReturnValueString = DefaultValue;
                if (ConvertSystemVar == true)
                {
                    NewReturnValueString = Public_ConvertSystemVarToTrueLocation(NewReturnValueString);
                }
                return NewReturnValueString;
            }
        }
        /// <summary>
        /// 公共过程：写一个注册表信息
        /// </summary>
        /// <param name="RootKey">注册表主键</param>
        /// <param name="SubKeys">注册表子键组合</param>
        /// <param name="KeyName">注册表子键键名</param>
        /// <param name="WriteValue">写的值</param>
        /// <param name="ValueKind">注册表值类型</param>
        /// <param name="ConvertSystemVar">是否将系统环境变量值转换为真正的数值</param>
        /// <param name="IfNotLoadSubKeysThenGoToError">如果尝试加载子键失败时是否要导致错误发生(当参数HasErrorBox为真时起影响)</param>
        /// <param name="HasErrorBox">当有错误发生时是否要报错(当参数IfNotLoadSubKeysThenGoToError为真起影响)</param>
        /// <returns>操作是否成功</returns>
        public static bool Public_RegistryOperat_WriteValue(RegistryKey RootKey, string[] SubKeys, string KeyName, string WriteValue,RegistryValueKind ValueKind, bool ConvertSystemVar, bool IfNotLoadSubKeysThenGoToError, bool HasErrorBox)
        {
            // Same key walk as the read helper, then SetValue with ValueKind. The value always
            // arrives as text: for DWord the registry API converts "1" to the number 1, and a
            // non-numeric string throws, which makes the method return false.
            try
            {
                string SubKeyName = "";
                //加载直接原始子键和创建自由的新子键
                for (int iV = 1; iV <= SubKeys.Length; iV++)
                {
                    if (iV == 1)
                    {
                        // A missing first level with the flag set returns false right after the
                        // box, and nothing is created.
                        if (null == RootKey.OpenSubKey(SubKeys[0]))
                        {
                            // The flag and HasErrorBox interact the same way as in the read
                            // helper.
                            if (IfNotLoadSubKeysThenGoToError == true)
                            {
                                PublicDialog_MessageBox("无法写入注册表信息", "无法写入注册表信息，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                                return false;
                            }
                            RootKey.CreateSubKey(SubKeys[0]);
                        }
                    }
                    else
                    {
                        SubKeyName = SubKeyName + "\\" + SubKeys[iV - 1];
                        if (null == RootKey.OpenSubKey(SubKeys[0] + SubKeyName))
                        {
                            if (IfNotLoadSubKeysThenGoToError == true)
                            {
                                PublicDialog_MessageBox("无法写入注册表信息", "无法写入注册表信息，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                                return false;
                            }
                            switch (iV)
                            {
                                case 2:
                                    RootKey.OpenSubKey(SubKeys[0], true).CreateSubKey(SubKeys[iV - 1]);
                                    break;
                                default:
                                    RootKey.OpenSubKey(SubKeys[0] + SubKeyName.Substring(0, SubKeyName.LastIndexOf("\\")), true).CreateSubKey(SubKeys[iV - 1]);
                                    break;
                            }
                        }
                    }
                }
                // Conversion happens after the walk, so the target key already exists when the
                // value is prepared.
                string NewWriteValue = WriteValue;
                if (ConvertSystemVar == true)
                {
                    NewWriteValue = Public_ConvertSystemVarToTrueLocation(WriteValue);
                }
                // KeyName is created if missing and overwritten if present, with the kind given.
                // An existing value of another kind is replaced.
                RootKey.OpenSubKey(SubKeys[0] + SubKeyName, true).SetValue(KeyName,NewWriteValue,ValueKind);
                return true;
            }
            catch
            {
                if (HasErrorBox == true)
                {
                    PublicDialog_MessageBox("无法写入注册表信息", "无法写入注册表信息，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                }
                return false;
            }
        }
        /// <summary>
        /// 公共过程：删除指定注册表中的KeyName键
        /// </summary>
        /// <param name="RootKey">注册表主键</param>
        /// <param name="SubKeys">注册表子键组合</param>
        /// <param name="KeyName">注册表子键键名</param>
        /// <param name="IfNotLoadSubKeysThenGoToError">如果尝试加载子键失败时是否要导致错误发生(当参数HasErrorBox为真时起影响)</param>
        /// <param name="HasErrorBox">当有错误发生时是否要报错(当参数IfNotLoadSubKeysThenGoToError为真起影响)</param>
        /// <returns>操作是否成功</returns>
        public static bool Public_RegistryOperat_DeleteValue(RegistryKey RootKey, string[] SubKeys, string KeyName, bool IfNotLoadSubKeysThenGoToError, bool HasErrorBox)
        {
            // Although it deletes, the walk still creates any missing levels when
            // IfNotLoadSubKeysThenGoToError is false. Deleting from an absent path therefore
            // leaves the empty path behind and reports true.
            try
            {
                string SubKeyName = "";
                //加载直接原始子键和创建自由的新子键
                for (int iV = 1; iV <= SubKeys.Length; iV++)
                {
                    if (iV == 1)
                    {
                        if (null == RootKey.OpenSubKey(SubKeys[0]))
                        {
                            if (IfNotLoadSubKeysThenGoToError == true)
                            {
                                PublicDialog_MessageBox("无法删除注册表键", "无法删除注册表键，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                                return false;
                            }
                            // The same creation step as the other helpers; the delete itself
                            // happens after the loop.
                            RootKey.CreateSubKey(SubKeys[0]);
                        }
                    }
                    else
                    {
                        SubKeyName = SubKeyName + "\\" + SubKeys[iV - 1];
                        if (null == RootKey.OpenSubKey(SubKeys[0] + SubKeyName))
                        {
                            if (IfNotLoadSubKeysThenGoToError == true)
                            {
                                PublicDialog_MessageBox("无法删除注册表键", "无法删除注册表键，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                                return false;
                            }
                            switch (iV)
                            {
                                case 2:
                                    RootKey.OpenSubKey(SubKeys[0], true).CreateSubKey(SubKeys[iV - 1]);
                                    break;
                                default:
                                    RootKey.OpenSubKey(SubKeys[0] + SubKeyName.Substring(0, SubKeyName.LastIndexOf("\\")), true).CreateSubKey(SubKeys[iV - 1]);
                                    break;
                            }
                        }
                    }
                }
                // The false argument means an absent KeyName is not treated as an error, so the
                // method still returns true.
                RootKey.OpenSubKey(SubKeys[0] + SubKeyName, true).DeleteValue(KeyName, false);
                return true;
            }
            catch
            {
                if (HasErrorBox == true)
                {
                    PublicDialog_MessageBox("无法删除注册表键", "无法删除注册表键，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                }
                return false;
            }
        }
        /// <summary>
        /// 公共过程：指定的新建注册表子项
        /// </summary>
        /// <param name="RootKey">注册表主键</param>
        /// <param name="SubKeys">注册表子键组合</param>
        /// <param name="SubKeyName">新建注册表子项</param>
        /// <param name="IfNotLoadSubKeysThenGoToError">如果尝试加载子键失败时是否要导致错误发生(当参数HasErrorBox为真时起影响)</param>
        /// <param name="HasErrorBox">当有错误发生时是否要报错(当参数IfNotLoadSubKeysThenGoToError为真起影响)</param>
        /// <returns>操作是否成功</returns>
        public static bool Public_RegistryOperat_CreateSubKey(RegistryKey RootKey, string[] SubKeys, string SubKeyName,  bool IfNotLoadSubKeysThenGoToError, bool HasErrorBox)
        {
            // Builds the parent path from SubKeys like the other helpers, then creates SubKeyName
            // under it. CreateSubKey opens an existing key instead of failing, so calling this
            // twice returns true both times.
            try
            {
                // The walked path needs a separate local because SubKeyName is the parameter
                // naming the key to create.
                string SubKeyName_ = "";
                //加载直接原始子键和创建自由的新子键
                for (int iV = 1; iV <= SubKeys.Length; iV++)
                {
                    if (iV == 1)
                    {
                        if (null == RootKey.OpenSubKey(SubKeys[0]))
                        {
                            if (IfNotLoadSubKeysThenGoToError == true)
                            {
                                PublicDialog_MessageBox("无法创建注册表项", "无法创建注册表项，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                                return false;
                            }
                            RootKey.CreateSubKey(SubKeys[0]);
                        }
                    }
                    else
                    {
                        SubKeyName_ = SubKeyName_ + "\\" + SubKeys[iV - 1];
                        if (null == RootKey.OpenSubKey(SubKeys[0] + SubKeyName_))
                        {
                            if (IfNotLoadSubKeysThenGoToError == true)
                            {
                                PublicDialog_MessageBox("无法创建注册表项", "无法创建注册表项，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                                return false;
                            }
                            switch (iV)
                            {
                                case 2:
                                    RootKey.OpenSubKey(SubKeys[0], true).CreateSubKey(SubKeys[iV - 1]);
                                    break;
                                default:
                                    RootKey.OpenSubKey(SubKeys[0] + SubKeyName_.Substring(0, SubKeyName_.LastIndexOf("\\")), true).CreateSubKey(SubKeys[iV - 1]);
                                    break;
                            }
                        }
                    }
                }
                // SubKeyName may itself contain backslashes; CreateSubKey then creates every
                // missing level below the parent.
                RootKey.OpenSubKey(SubKeys[0] + SubKeyName_, true).CreateSubKey(SubKeyName);
                return true;
            }
            catch
            {
                if (HasErrorBox == true)
                {
                    PublicDialog_MessageBox("无法创建注册表项", "无法创建注册表项，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                }
                return false;
            }
        }
        /// <summary>
        /// 公共过程：删除指定的注册表子项
        /// </summary>
        /// <param name="RootKey">注册表主键</param>
        /// <param name="SubKeys">注册表子键组合</param>
        /// <param name="SubKeyName">指定的注册表子项</param>
        /// <param name="IfNotLoadSubKeysThenGoToError">如果尝试加载子键失败时是否要导致错误发生(当参数HasErrorBox为真时起影响)</param>
        /// <param name="HasErrorBox">当有错误发生时是否要报错(当参数IfNotLoadSubKeysThenGoToError为真起影响)</param>
        /// <returns>操作是否成功</returns>
        public static bool Public_RegistryOperat_DeleteSubKey(RegistryKey RootKey, string[] SubKeys, string SubKeyName, bool IfNotLoadSubKeysThenGoToError, bool HasErrorBox)
        {
            // Removes SubKeyName together with all its child keys and values under the walked
            // parent path.
            try
            {
                string SubKeyName_ = "";
                //加载直接原始子键和创建自由的新子键
                for (int iV = 1; iV <= SubKeys.Length; iV++)
                {
                    if (iV == 1)
                    {
                        if (null == RootKey.OpenSubKey(SubKeys[0]))
                        {
                            if (IfNotLoadSubKeysThenGoToError == true)
                            {
                                PublicDialog_MessageBox("无法删除注册表项", "无法删除注册表项，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                                return false;
                            }
                            RootKey.CreateSubKey(SubKeys[0]);
                        }
                    }
                    else
                    {
                        SubKeyName_ = SubKeyName_ + "\\" + SubKeys[iV - 1];
                        if (null == RootKey.OpenSubKey(SubKeys[0] + SubKeyName_))
                        {
                            if (IfNotLoadSubKeysThenGoToError == true)
                            {
                                PublicDialog_MessageBox("无法删除注册表项", "无法删除注册表项，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                                return false;
                            }
                            switch (iV)
                            {
                                case 2:
                                    RootKey.OpenSubKey(SubKeys[0], true).CreateSubKey(SubKeys[iV - 1]);
                                    break;
                                default:
                                    RootKey.OpenSubKey(SubKeys[0] + SubKeyName_.Substring(0, SubKeyName_.LastIndexOf("\\")), true).CreateSubKey(SubKeys[iV - 1]);
                                    break;
                            }
                        }
                    }
                }
                 // This DeleteSubKeyTree overload throws when SubKeyName does not exist, so
                 // deleting a missing key returns false, unlike the value deletion above, which
                 // tolerates a missing value.
                 RootKey.OpenSubKey(SubKeys[0] + SubKeyName_, true).DeleteSubKeyTree(SubKeyName);
                return true;
            }
            catch
            {
                if (HasErrorBox == true)
                {
                    PublicDialog_MessageBox("无法删除注册表项", "无法删除注册表项，请检查注册表路径是否完整或当前用户拥有访问注册表的权限。", "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                }
                return false;
            }
        }
        /// <summary>
        /// 公共过程：在以图标,标题显示的方式显示设置对话框中显示另外一个Dialog
        /// </summary>
        /// <param name="Title">显示的标题</param>
        /// <param name="FormX">当前窗口的X坐标值</param>
        /// <param name="FormY">当前窗口的Y坐标值</param>
        /// <param name="FormW">当前窗口的宽度</param>
        /// <param name="FormH">当前窗口的高度</param>
        /// <param name="UC">需要显示出来的用户空间对象</param>
        public static void PublicDialog_AddControlToSettingsAndSpecialDialog(string Title,int FormX,int FormY, int FormW, int FormH, UserControl UC)
        {
            // Hosts the caller's UserControl in a new settings form below a 57-pixel header panel
            // and sizes the form from the control. The form is shown modally and then disposed.
            Form_SettingsDialogAndSpecialDialog Form = new Form_SettingsDialogAndSpecialDialog();
            // Adding the control makes the form its parent, so Form.Dispose below disposes the
            // control as well.
            Form.Controls.Add(UC);
            UC.Location = new Point(0, 57);
            // The panel height used in this size is the one panel1 has before the next line sets
            // it to 57. For a 400 x 300 control the form is 430 wide and 340 plus that height
            // tall.
            Form.Size = new Size(UC.Size.Width + 30, UC.Size.Height + Form.panel1.Size.Height+40);
            // The header panel is stretched to the form's width, matching the control's width plus
            // 30.
            Form.panel1.Size=new Size(UC.Size.Width+30,57);
            Form.panel1.Location=new Point(0,0);
            Form.Text = Title;
            Form.label_Title.Text = Title;
            // Centered over the caller's rectangle with the same formula as the other dialogs,
            // using the size just computed.
            Form.Location = new Point(FormX + (FormW - Form.Size.Width) / 2, FormY + (FormH - Form.Size.Height) / 2);
            Form.ShowDialog();
            Form.Dispose();
        }
        /// <summary>
        /// 将一个启动参数加上引号，使其中的空格、引号和反斜杠原样传给程序
        /// </summary>
        private static string QuoteArgument(string Argument)
        {
            // Quotes one argument so the usual Windows parsing rule (C runtime,
            // CommandLineToArgvW) gives it back unchanged. Backslashes before a quote are doubled
            // and the quote is escaped, and trailing backslashes are doubled so they cannot escape
            // the closing quote. For example, say "hi" becomes "say \"hi\"", a\"b becomes
            // "a\\\"b", and C:\dir\ becomes "C:\dir\\".
            return "\"" + Regex.Replace(Regex.Replace(Argument, "(\\\\*)\"", "$1$1\\\""), "(\\\\+)$", "$1$1") + "\"";
        }
        /// <summary>
        /// 公共过程：创建快捷方式
        /// </summary>
        /// <param name="ShortcutPath">快捷方式应该放置的位置</param>
        /// <param name="TargetPath">目标的位置</param>
        /// <param name="ProgramArgs">启动参数(当未使用时为*)</param>
        /// <param name="Info">快捷方式的提示信息(当未使用时为*)</param>
        /// <param name="Icon">图标设置(X代表文件路径，Y代表图标索引，当使用桌面默认图标时为*)</param>
        /// <param name="HasErrorBox">产生错误时是否产生一个提示</param>
        /// <param name="HasFinishBox">完成提示时是否产生一个提示</param>
        /// <returns>操作是否成功</returns>
        public static bool Public_CreateLink(string ShortcutPath, string TargetPath, string ProgramArgs, string Info,string Icon,bool HasErrorBox,bool HasFinishBox)
        {
            try
            {
                // Delegates to CreateLink.exe beside the executable with five quoted arguments,
                // /A= through /E=, and waits for it. Unused fields are passed as the caller gives
                // them, so an unused argument field arrives as "/C=*".
                string CreateLinkExeFile = Application.StartupPath + "\\CreateLink.exe";
                // Public_ShellPrograms is called with its error box on and waiting on. A failed
                // start shows that method's box first and then, through the throw below, this
                // method's box if HasErrorBox is true. A non-zero exit code shows only this
                // method's box.
                if (Public_ShellPrograms(CreateLinkExeFile, QuoteArgument("/A=" + ShortcutPath) + " " + QuoteArgument("/B=" + TargetPath) + " " + QuoteArgument("/C=" + ProgramArgs) + " " + QuoteArgument("/D=" + Info) + " " + QuoteArgument("/E=" + Icon), false, false, true, true) == false)
                {
                    // The exception's text is never shown; the catch replaces it with a fixed
                    // message.
                    throw new IOException("CreateLink.exe");
                }
                // The finish box appears only after CreateLink.exe has exited with code 0.
                if (HasFinishBox==true)
                {
                    PublicDialog_MessageBox("成功创建快捷方式", "已在指定的位置上创建指定的的快捷方式", "info", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
                }
                return true;
            }
            catch
            {
                if (HasErrorBox==true)
                {
                    PublicDialog_MessageBox("创建快捷方式失败", "无法在指定的路径上创建快捷方式，请重新检查操作系统设置以及程序对指定目录有访问权限。","error",false,true,"","确定",false,"",0,0,0,0,true);
                }
                return false;
            }
        }
        /// <summary>
        /// 公共函数：执行一个另存为对话框，并获得通过该对话框所选择的文件位置
        /// </summary>
        /// <param name="Title">对话框的标题</param>
        /// <param name="Filter">文件类型筛选列表</param>
        /// <param name="CheckFileExists">用户输入的文件名在文件不存在时是否提示错误</param>
        /// <param name="CheckPathExists">用户输入的文件目录不存在时是否提示错误</param>
        /// <param name="AddDefaultExtraName">是否添加一个默认扩展名</param>
        /// <param name="DefaultExtraName">默认文件扩展名</param>
        /// <returns>用户选择的文件路径，如果没有选择，则返回空字符串</returns>
        public static string Public_SaveFileDialog(string Title,string Filter,bool CheckFileExists, bool CheckPathExists,bool AddDefaultExtraName,string DefaultExtraName)
        {
            // ShowDialog's result is ignored, and FileName is returned either way, which is empty
            // when the user cancels a fresh dialog. CheckFileExists on a save dialog limits the
            // choice to files that already exist.
            SaveFileDialog Dialog = new SaveFileDialog();
            try
            {
                Dialog.Title = Title;
                Dialog.Filter = Filter;
                Dialog.CheckFileExists = CheckFileExists;
                Dialog.CheckPathExists = CheckPathExists;
                // With AddExtension on and DefaultExt "txt", a typed name "report" comes back as
                // "report.txt"; DefaultExt is given without the leading dot.
                Dialog.AddExtension = AddDefaultExtraName;
                Dialog.DefaultExt = DefaultExtraName;
                // The method returns after ShowDialog without checking whether the user pressed
                // OK.
                Dialog.ShowDialog();
                return Dialog.FileName;
            }
            catch
            {
                return "";
            }
        }
        /// <summary>
        /// 公共函数：执行一个“打开”对话框，并获得通过该对话框所选择的文件位置
        /// </summary>
        /// <param name="Title">对话框的标题</param>
        /// <param name="Filter">文件类型筛选列表</param>
        /// <param name="CheckFileExists">用户输入的文件名在文件不存在时是否提示错误</param>
        /// <param name="CheckPathExists">用户输入的文件目录不存在时是否提示错误</param>
        /// <returns>用户选择的文件路径，如果没有选择，则返回空字符串</returns>
        public static string Public_OpenFileDialog(string Title, string Filter, bool CheckFileExists, bool CheckPathExists)
        {
            try
            {
                // The same pattern as the save dialog, with Multiselect off so FileName holds a
                // single path, or an empty string on cancel.
                OpenFileDialog Dialog = new OpenFileDialog();
                Dialog.Title = Title;
                Dialog.Filter = Filter;
                Dialog.CheckFileExists = CheckFileExists;
                Dialog.CheckPathExists = CheckPathExists;
                // With only one selection allowed, FileNames would hold at most one entry, so
                // FileName is enough.
                Dialog.Multiselect = false;
                Dialog.ShowDialog();
                return Dialog.FileName;
            }
            catch
            {
                return "";
            }
        }
        /// <summary>
        /// 公共过程：创建一个文件的副本
        /// </summary>
        /// <param name="OrgFilePath">源文件路径</param>
        /// <param name="NewFilePath">新的文件路径</param>
        /// <param name="CoverOtherFileInNewFilePath">如果新文件的路径中有同名文件时是否覆盖</param>
        /// <returns>操作是否成功</returns>
        public static bool Public_IOOperat_CopyFile(string OrgFilePath,string NewFilePath,bool CoverOtherFileInNewFilePath)
        {
            // Each path is expanded only if it does not exist as written. For the destination that
            // is the usual case, so a plain new path passes through the expansion helper, which
            // returns it unchanged when it holds no %NAME% pair.
            try
            {
                string TempOrgFilePath = OrgFilePath;
                string TempNewFilePath = NewFilePath;
                // A source path that already exists is copied as written, even if it contains
                // percent signs.
                if (File.Exists(OrgFilePath) == false)
                {
                    TempOrgFilePath = Public_ConvertSystemVarToTrueLocation(OrgFilePath);
                }
                if (File.Exists(NewFilePath) == false)
                {
                    TempNewFilePath = Public_ConvertSystemVarToTrueLocation(NewFilePath);
                }
                // File.Copy throws when the destination exists and overwriting is off. That, a
                // missing source and every other failure only show up as false, with no message.
                File.Copy(TempOrgFilePath, TempNewFilePath, CoverOtherFileInNewFilePath);
                return true;
            }
            catch
            {
                return false;
            }
        }
        /// <summary>
        /// 公共过程：新建一个文件夹
        /// </summary>
        /// <param name="FolderPath">文件夹存储的文件路径</param>
        /// <param name="FolderName">文件夹名称</param>
        /// <returns>操作是否成功</returns>
        public static bool Public_IOOperat_CreateNewFolder(string FolderPath,string FolderName)
        {
            // Directory.CreateDirectory creates every missing level and succeeds when the folder
            // already exists, so true does not mean a new folder was made. FolderPath "%TEMP%"
            // with FolderName "x" creates the TEMP value followed by "\x".
            try
            {
                string NewFolderPath = FolderPath;
                if (Directory.Exists(FolderPath) == false)
                {
                    NewFolderPath = Public_ConvertSystemVarToTrueLocation(FolderPath);
                }
                // FolderName is joined with a single backslash. A FolderName containing
                // backslashes creates nested folders.
                Directory.CreateDirectory(NewFolderPath + "\\" + FolderName);
                return true;
            }
            catch
            {
                return false;
            }
        }
        /// <summary>
        /// 公共过程：设置界面主色调色板
        /// </summary>
        /// <param name="ColorIndex">色调</param>
        /// <param name="obj">个性化颜色的配置窗口对象</param>
        public static void Main_SetBackColor(int ColorIndex,Form_Main obj)
        {
            // Each case saves the RGB of one swatch button as the background color: button14 for
            // index 1, up to button23 for 10. It gives that swatch a white border and the other
            // nine borders in the background color read back from the file, then calls LoadColor.
            // The border color is read after the write, so it reflects the clamped value: a swatch
            // with R above 205 gets 44, 44, 44 borders.
            try
            {
                // The folder is created before any profile write, since the kernel32 writer does
                // not create directories.
                if (Directory.Exists(Application.StartupPath + "\\Config") == false)
                {
                    Directory.CreateDirectory(Application.StartupPath + "\\Config");
                }
                // An index outside 1 to 10 matches no case, so no color is saved. The code after
                // the switch still repaints three borders and stores that index as ColorIndex.
                switch (ColorIndex)
                {
                    case 1:
                        Public_WriteMCFValue("BackColorStyle", "ColorR", obj.button14.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorG", obj.button14.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorB", obj.button14.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        // The selected swatch is marked with a white border, while each other
                        // swatch gets a fresh read of the saved background color.
                        obj.button14.FlatAppearance.BorderColor = Color.White;
                        obj.button15.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button16.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button17.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button18.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button19.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button20.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button21.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button22.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button23.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        // LoadColor is called on the form after the border updates in every case.
                        obj.LoadColor();
                        break;
                    case 2:
                        Public_WriteMCFValue("BackColorStyle", "ColorR", obj.button15.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorG", obj.button15.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorB", obj.button15.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        obj.button15.FlatAppearance.BorderColor = Color.White;
                        obj.button14.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button16.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button17.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button18.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button19.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button20.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button21.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button22.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button23.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.LoadColor();
                        break;
                    case 3:
                        Public_WriteMCFValue("BackColorStyle", "ColorR", obj.button16.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorG", obj.button16.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorB", obj.button16.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        obj.button16.FlatAppearance.BorderColor = Color.White;
                        obj.button14.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button15.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button17.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button18.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button19.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button20.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button21.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button22.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button23.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.LoadColor();
                        break;
                    case 4:
                        Public_WriteMCFValue("BackColorStyle", "ColorR", obj.button17.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorG", obj.button17.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorB", obj.button17.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        obj.button17.FlatAppearance.BorderColor = Color.White;
                        obj.button15.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button16.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button14.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button18.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button19.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button20.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button21.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button22.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button23.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.LoadColor();
                        break;
                    case 5:
                        Public_WriteMCFValue("BackColorStyle", "ColorR", obj.button18.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorG", obj.button18.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorB", obj.button18.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        obj.button18.FlatAppearance.BorderColor = Color.White;
                        obj.button15.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button16.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button17.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button14.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button19.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button20.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button21.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button22.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button23.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.LoadColor();
                        break;
                    case 6:
                        Public_WriteMCFValue("BackColorStyle", "ColorR", obj.button19.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorG", obj.button19.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorB", obj.button19.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        obj.button19.FlatAppearance.BorderColor = Color.White;
                        obj.button15.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button16.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button17.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button18.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button14.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button20.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button21.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button22.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button23.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.LoadColor();
                        break;
                    case 7:
                        Public_WriteMCFValue("BackColorStyle", "ColorR", obj.button20.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorG", obj.button20.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorB", obj.button20.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        obj.button20.FlatAppearance.BorderColor = Color.White;
                        obj.button15.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button16.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button17.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button18.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button19.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button14.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button21.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button22.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button23.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.LoadColor();
                        break;
                    case 8:
                        Public_WriteMCFValue("BackColorStyle", "ColorR", obj.button21.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorG", obj.button21.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorB", obj.button21.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        obj.button21.FlatAppearance.BorderColor = Color.White;
                        obj.button15.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button16.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button17.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button18.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button19.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button20.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button14.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button22.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button23.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.LoadColor();
                        break;
                    case 9:
                        Public_WriteMCFValue("BackColorStyle", "ColorR", obj.button22.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorG", obj.button22.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorB", obj.button22.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        obj.button22.FlatAppearance.BorderColor = Color.White;
                        obj.button15.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button16.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button17.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button18.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button19.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button20.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button21.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button14.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button23.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.LoadColor();
                        break;
                    case 10:
                        Public_WriteMCFValue("BackColorStyle", "ColorR", obj.button23.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorG", obj.button23.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("BackColorStyle", "ColorB", obj.button23.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        obj.button23.FlatAppearance.BorderColor = Color.White;
                        obj.button15.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button16.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button17.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button18.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button19.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button20.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button21.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button22.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button14.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.LoadColor();
                        break;
                }
                // After any case, the three other-color swatches also get borders in the new
                // background color, so their unselected look follows the background change.
                obj.button24.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                obj.button32.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                obj.button31.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                // This form method is called after the three borders above have been repainted.
                obj.LoadOtherColorSystemIndexToTP5();
                // ColorIndex is written last, after all color keys, and the upper-case file name
                // reaches the same file as the lower-case one used above.
                Public_WriteMCFValue("BackColorStyle", "ColorIndex", ColorIndex.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.MCF");
            }
            catch (Exception ex)
            {
                // Only ex.Message is shown here, in contrast to the process helper, which shows
                // the whole exception.
                PublicDialog_MessageBox("保存设置错误", "无法写入配置文件 ：" + ex.Message, "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
            }
        }
        /// <summary>
        /// 公共过程：设置界面暗调色板
        /// </summary>
        /// <param name="ColorIndex">色调</param>
        /// <param name="obj">个性化颜色的配置窗口对象</param>
        public static void Main_SetOtherColor(int ColorIndex, Form_Main obj)
        {
            // Same pattern over three swatches: button32 is index 1, button31 index 2, button24
            // index 3. Unselected swatches get borders in the background color, not in the other
            // color, matching the borders Main_SetBackColor gives them. An index outside 1 to 3
            // saves no color but is still stored as ColorIndex.
            try
            {
                if (Directory.Exists(Application.StartupPath + "\\Config") == false)
                {
                    Directory.CreateDirectory(Application.StartupPath + "\\Config");
                }
                switch (ColorIndex)
                {
                    case 1:
                        Public_WriteMCFValue("OtherColorStyle", "ColorR", obj.button32.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("OtherColorStyle", "ColorG", obj.button32.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("OtherColorStyle", "ColorB", obj.button32.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        obj.button32.FlatAppearance.BorderColor = Color.White;
                        obj.button31.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button24.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        // LoadColor is called in each case, so the form refreshes once the new
                        // other color is saved.
                        obj.LoadColor();
                        break;
                    case 2:
                        Public_WriteMCFValue("OtherColorStyle", "ColorR", obj.button31.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("OtherColorStyle", "ColorG", obj.button31.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("OtherColorStyle", "ColorB", obj.button31.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        obj.button31.FlatAppearance.BorderColor = Color.White;
                        obj.button32.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button24.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.LoadColor();
                        break;
                    case 3:
                        Public_WriteMCFValue("OtherColorStyle", "ColorR", obj.button24.BackColor.R.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("OtherColorStyle", "ColorG", obj.button24.BackColor.G.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        Public_WriteMCFValue("OtherColorStyle", "ColorB", obj.button24.BackColor.B.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
                        obj.button24.FlatAppearance.BorderColor = Color.White;
                        obj.button31.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.button32.FlatAppearance.BorderColor = Public_GetColorStyle_BackColor();
                        obj.LoadColor();
                        break;
                }
                // Written after the switch for every index, including ones no case handled.
                Public_WriteMCFValue("OtherColorStyle", "ColorIndex", ColorIndex.ToString(), "Config", false, Application.StartupPath + "\\Config\\MainProgram.mcf");
            }
            catch (Exception ex)
            {
                PublicDialog_MessageBox("保存设置错误", "无法写入配置文件 ：" + ex.Message, "error", false, true, "", "确定", false, "", 0, 0, 0, 0, true);
            }
        }
        /// <summary>
        /// 公共过程：加载用户空间对象中的桌面上显示项目的显示方式
        /// </summary>
        /// <param name="obj">系统外观 用户空间对象</param>
        public static void SystemStyle_LoadDesktopIconsShowType(Form_SystemView obj)
        {
            // Reads one value per icon under HKCU HideDesktopIcons\NewStartPanel and places each
            // toggle button: "1", or a missing value, which reads as the default "1", puts it at x
            // = 0 with the show label, and anything else at x = 50 with the hide label. Because
            // the read helper creates missing levels, loading this panel can create that path
            // under HKCU.
            string RecycleBinIcon_RegitstryKey = "{645FF040-5081-101B-9F08-00AA002F954E}";
            string NetworkIcon_RegitstryKey = "{F02C1A0D-BE21-4350-88B0-7367FC96EF3C}";
            string UserFilesIcon_RegitstryKey = "{59031a47-3f72-44a7-89c5-5595fe6b30ee}";
            string ComputerIcon_RegitstryKey = "{20D04FE0-3AEA-1069-A2D8-08002B30309D}";
            string ControlBoardIcon_RegitstryKey = "{5399E694-6CE5-4D6C-8FCE-1D8870FDCBA0}";
            string IEIcon_RegitstryKey="{4B6C7757-AAF6-46AF-A2D2-D31CEE866228}";
            // The two arrays differ only in the case of their first element. Registry key names
            // are case-insensitive, so both reach the same key.
            string[] RegistrySubKeys_Ragular = new string[] { "Software", "Microsoft", "Windows", "CurrentVersion", "Explorer" ,"HideDesktopIcons","NewStartPanel"};
            string[] RegistrySubKeys_HideIconsPackages = new string[] { "SOFTWARE", "Microsoft", "Windows", "CurrentVersion", "Explorer", "HideDesktopIcons", "NewStartPanel" };

            //过程：加载注册表等信息并且转换到适合用户体验的情景中
            if (Public_RegistryOperat_GetValue(Registry.CurrentUser, RegistrySubKeys_Ragular, UserFilesIcon_RegitstryKey, "1", false, false, false) == "1")
            {
                // SystemStyle_SetDesktopIcon writes "1" when hiding and puts the button at x = 0
                // with the show label too, so the two methods agree on the layout for each stored
                // value.
                obj.Button_HS_UF.Location = new Point(0, 0);
                obj.Button_HS_UF.Text = "显示";
            }
            else
            {
                obj.Button_HS_UF.Location = new Point(50, 0);
                obj.Button_HS_UF.Text = "隐藏";
            }
            // All these reads pass false for every flag, so a failure never shows a box and simply
            // yields "1".
            if (Public_RegistryOperat_GetValue(Registry.CurrentUser, RegistrySubKeys_Ragular, ComputerIcon_RegitstryKey, "1", false, false, false) == "1")
            {
                obj.button5.Location = new Point(0, 0);
                obj.button5.Text = "显示";
            }
            else
            {
                obj.button5.Location = new Point(50, 0);
                obj.button5.Text = "隐藏";
            }
            if (Public_RegistryOperat_GetValue(Registry.CurrentUser, RegistrySubKeys_Ragular, NetworkIcon_RegitstryKey, "1", false, false, false) == "1")
            {
                obj.button6.Location = new Point(0, 0);
                obj.button6.Text = "显示";
            }
            else
            {
                obj.button6.Location = new Point(50, 0);
                obj.button6.Text = "隐藏";
            }
            if (Public_RegistryOperat_GetValue(Registry.CurrentUser, RegistrySubKeys_Ragular, ComputerIcon_RegitstryKey, "1", false, false, false) == "1")
            {
                obj.button5.Location = new Point(0, 0);
                obj.button5.Text = "显示";
            }
            else
            {
                obj.button5.Location = new Point(50, 0);
                obj.button5.Text = "隐藏";
            }
            if (Public_RegistryOperat_GetValue(Registry.CurrentUser, RegistrySubKeys_Ragular, ControlBoardIcon_RegitstryKey, "1", false, false, false) == "1")
            {
                obj.button8.Location = new Point(0, 0);
                obj.button8.Text = "显示";
            }
            else
            {
                obj.button8.Location = new Point(50, 0);
                obj.button8.Text = "隐藏";
            }
            if (Public_RegistryOperat_GetValue(Registry.CurrentUser, RegistrySubKeys_HideIconsPackages, RecycleBinIcon_RegitstryKey, "1", false, false, false) == "1")
            {
                obj.button7.Location = new Point(0, 0);
                obj.button7.Text = "显示";
            }
            else
            {
                obj.button7.Location = new Point(50, 0);
                obj.button7.Text = "隐藏";
            }
            //===>检查Internet Explorer图标是否已经显示
              if (Registry.ClassesRoot.OpenSubKey("clsid\\" + IEIcon_RegitstryKey) != null && Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\Explorer\\Desktop\\NameSpace" + "\\" + IEIcon_RegitstryKey) != null)
                {
                    // This entry is not a HideDesktopIcons value. It counts as present only when
                    // both the CLSID key under HKCR and the NameSpace key under HKLM exist, and in
                    // that case the button goes to x = 50 with the hide label.
                    obj.button9.Location = new Point(50, 0);
                    obj.button9.Text = "隐藏";
                }
                else
                {
                    obj.button9.Location = new Point(0, 0);
                    obj.button9.Text = "显示";
                }
        }
        /// <summary>
        /// 公共过程：设定桌面上的图标显示状态
        /// </summary>
        /// <param name="obj">系统外观 用户空间对象</param>
        /// <param name="IconType">图标类型（IE为Internet Explorer，RB为回收站，UF为用户的文件，NK为网络，CP为控制面板，MC为计算机）</param>
        /// <param name="SetType">图标设定类型（为HIDE即隐藏，其他即显示桌面图标）</param>
        public static void SystemStyle_SetDesktopIcon(Form_SystemView obj, string IconType, string SetType)
        {
            // Any SetType other than HIDE, ignoring case, means show, and an IconType outside the
            // six codes does nothing. For the five HKCU icons, show writes DWORD 0 and hide writes
            // DWORD 1 to that icon's value under HideDesktopIcons\NewStartPanel, then moves the
            // toggle to match.
            string RecycleBinIcon_RegitstryKey = "{645FF040-5081-101B-9F08-00AA002F954E}";
            string NetworkIcon_RegitstryKey = "{F02C1A0D-BE21-4350-88B0-7367FC96EF3C}";
            string UserFilesIcon_RegitstryKey = "{59031a47-3f72-44a7-89c5-5595fe6b30ee}";
            string ComputerIcon_RegitstryKey = "{20D04FE0-3AEA-1069-A2D8-08002B30309D}";
            string ControlBoardIcon_RegitstryKey = "{5399E694-6CE5-4D6C-8FCE-1D8870FDCBA0}";
            string IEIcon_RegitstryKey="{4B6C7757-AAF6-46AF-A2D2-D31CEE866228}";
            string[] RegistrySubKeys_HideIconsPackages = new string[] { "SOFTWARE", "Microsoft", "Windows", "CurrentVersion", "Explorer", "HideDesktopIcons", "NewStartPanel" };
            // The HKLM path under which the IE entry is registered as a desktop namespace item,
            // created through the helper when missing.
            string[] RegistrySubKeys_LocalMachinePackages = new string[] { "SOFTWARE", "Microsoft", "Windows", "CurrentVersion", "Explorer", "Desktop", "NameSpace" };
            //将指定的参数正确化
            string SetType_ = "0";
            // SetType_ becomes "1" for hide and stays "0" otherwise, which is also the DWORD text
            // written below.
            if (SetType.ToUpper() == "HIDE")
            {
                SetType_ = "1";
            }
            //过程：转换到指定的图标设定
            switch (IconType.ToUpper())
            {
                case "IE":
                     if (SetType_ == "0")
                     {
                         // Showing builds the CLSID entry under HKCR with three Shell verbs, their
                         // commands and a DefaultIcon, then registers it under the HKLM NameSpace
                         // path. These direct registry calls have no catch here, so an exception
                         // from them propagates out of this method.
                         RegistryKey IEIconClassKey = Registry.ClassesRoot.OpenSubKey("CLSID\\" + IEIcon_RegitstryKey);
                         if (null == IEIconClassKey)
                         {
                             // Only a missing CLSID key gets its default name set; an existing one
                             // keeps its current name.
                             Registry.ClassesRoot.OpenSubKey("CLSID", true).CreateSubKey(IEIcon_RegitstryKey).SetValue("", "Internet Explorer", RegistryValueKind.String);
                         }
                         // CreateSubKey returns the existing key or makes a new one, so showing
                         // again only overwrites the same commands. The executable path is built
                         // from the ProgramFiles folder as reported to the running process.
                         Registry.ClassesRoot.OpenSubKey("CLSID\\" + IEIcon_RegitstryKey, true).CreateSubKey("Shell").CreateSubKey("Open").CreateSubKey("Command").SetValue("", Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\\Internet Explorer\\IEXPLORE.EXE", RegistryValueKind.String);
                         Registry.ClassesRoot.OpenSubKey("CLSID\\" + IEIcon_RegitstryKey + "\\Shell", true).CreateSubKey("NoAddNos").CreateSubKey("Command").SetValue("", Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\\Internet Explorer\\IEXPLORE.EXE -extoff", RegistryValueKind.String);
                         RegistryKey SetCommand=Registry.ClassesRoot.OpenSubKey("CLSID\\" + IEIcon_RegitstryKey + "\\Shell", true).CreateSubKey("Set").CreateSubKey("Command");
                         // The Set verb's command runs RunDll32 with Shell32's Control_RunDLL
                         // entry and a .cpl file, all taken from the System folder.
                         string SetCommandString = Environment.GetFolderPath(Environment.SpecialFolder.System) + "\\RunDll32.exe " + Environment.GetFolderPath(Environment.SpecialFolder.System) + "\\Shell32.dll,Control_RunDLL " + Environment.GetFolderPath(Environment.SpecialFolder.System) + "\\inetcpl.cpl";
                         SetCommand.SetValue("", SetCommandString, RegistryValueKind.String);
                         // The verb captions are written after the commands because Open, NoAddNos
                         // and Set only exist once the lines above have created them; OpenSubKey
                         // on a missing key would return null.
                         Registry.ClassesRoot.OpenSubKey("CLSID\\" + IEIcon_RegitstryKey + "\\Shell", true).OpenSubKey("Open", true).SetValue("", "打开主页(&H)", RegistryValueKind.String);
                         Registry.ClassesRoot.OpenSubKey("CLSID\\" + IEIcon_RegitstryKey + "\\Shell", true).OpenSubKey("NoAddNos", true).SetValue("", "在没有加载项的情况下启动(&N)", RegistryValueKind.String);
                         Registry.ClassesRoot.OpenSubKey("CLSID\\" + IEIcon_RegitstryKey + "\\Shell", true).OpenSubKey("Set", true).SetValue("", "Internet 属性(&R)", RegistryValueKind.String);
                         // DefaultIcon uses the same "file,index" form that the icon loaders in
                         // this class parse.
                         Registry.ClassesRoot.OpenSubKey("CLSID\\" + IEIcon_RegitstryKey, true).CreateSubKey("DefaultIcon").SetValue("", Environment.GetFolderPath(Environment.SpecialFolder.System) + "\\Ieframe.dll,18", RegistryValueKind.String);
                         // If the helper could not create the key, OpenSubKey on the next line
                         // returns null and the SetValue call throws out of this method.
                         Public_RegistryOperat_CreateSubKey(Registry.LocalMachine,RegistrySubKeys_LocalMachinePackages, IEIcon_RegitstryKey,false,false);
                         Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Explorer\\Desktop\\NameSpace" + "\\" + IEIcon_RegitstryKey, true).SetValue("", "Internet Explorer", RegistryValueKind.String);
                         obj.button9.Location = new Point(50, 0);
                         obj.button9.Text = "隐藏";
                     }
                     else
                     {
                         // Hiding removes only the HKLM NameSpace entry with its subtree. The HKCR
                         // CLSID entry stays, so the loader, which needs both keys, then reports
                         // the icon as hidden.
                         Public_RegistryOperat_DeleteSubKey(Registry.LocalMachine, RegistrySubKeys_LocalMachinePackages, IEIcon_RegitstryKey, false, false);
                         obj.button9.Location = new Point(0, 0);
                         obj.button9.Text = "显示";
                     }
                    break;
                case "RB":
                     if (SetType_ == "0")
                     {
                         // With DWord as the kind, the helper stores the number 0. The toggle goes
                         // to x = 50 with the hide label, the layout the loader uses for any
                         // stored value other than "1".
                         Public_RegistryOperat_WriteValue(Registry.CurrentUser, RegistrySubKeys_HideIconsPackages, RecycleBinIcon_RegitstryKey, "0", RegistryValueKind.DWord, false, false, false);
                         obj.button7.Location = new Point(50, 0);
                         obj.button7.Text = "隐藏";
                     }
                     else
                     {
                         // Hiding stores 1, which the loader reads back as "1" and shows at x = 0.
                         Public_RegistryOperat_WriteValue(Registry.CurrentUser, RegistrySubKeys_HideIconsPackages, RecycleBinIcon_RegitstryKey, "1", RegistryValueKind.DWord, false, false, false);
                         obj.button7.Location = new Point(0, 0);
                         obj.button7.Text = "显示";
                     }
                    break;
                case "UF":
                    if (SetType_ == "0")
                    {
                        Public_RegistryOperat_WriteValue(Registry.CurrentUser, RegistrySubKeys_HideIconsPackages, UserFilesIcon_RegitstryKey, "0", RegistryValueKind.DWord, false, false, false);
                        obj.Button_HS_UF.Location = new Point(50, 0);
                        obj.Button_HS_UF.Text = "隐藏";
                    }
                    else
                    {
                        Public_RegistryOperat_WriteValue(Registry.CurrentUser, RegistrySubKeys_HideIconsPackages, UserFilesIcon_RegitstryKey, "1", RegistryValueKind.DWord, false, false, false);
                        obj.Button_HS_UF.Location = new Point(0, 0);
                        obj.Button_HS_UF.Text = "显示";
                    }
                    break;
                case "NK":
                    if (SetType_ == "0")
                    {
                        Public_RegistryOperat_WriteValue(Registry.CurrentUser, RegistrySubKeys_HideIconsPackages, NetworkIcon_RegitstryKey, "0", RegistryValueKind.DWord, false, false, false);
                        obj.button6.Location = new Point(50, 0);
                        obj.button6.Text = "隐藏";
                    }
                    else
                    {
                        Public_RegistryOperat_WriteValue(Registry.CurrentUser, RegistrySubKeys_HideIconsPackages, NetworkIcon_RegitstryKey, "1", RegistryValueKind.DWord, false, false, false);
                        obj.button6.Location = new Point(0, 0);
                        obj.button6.Text = "显示";
                    }
                    break;
                case "CP":
                    if (SetType_ == "0")
                    {
                        Public_RegistryOperat_WriteValue(Registry.CurrentUser, RegistrySubKeys_HideIconsPackages, ControlBoardIcon_RegitstryKey, "0", RegistryValueKind.DWord, false, false, false);
                        obj.button8.Location = new Point(50, 0);
                        obj.button8.Text = "隐藏";
                    }
                    else
                    {
                        Public_RegistryOperat_WriteValue(Registry.CurrentUser, RegistrySubKeys_HideIconsPackages, ControlBoardIcon_RegitstryKey, "1", RegistryValueKind.DWord, false, false, false);
                        obj.button8.Location = new Point(0, 0);
                        obj.button8.Text = "显示";
                    }
                    break;
                case "MC":
                    if (SetType_ == "0")
                    {
                        Public_RegistryOperat_WriteValue(Registry.CurrentUser, RegistrySubKeys_HideIconsPackages, ComputerIcon_RegitstryKey, "0", RegistryValueKind.DWord, false, false, false);
                        obj.button5.Location = new Point(50, 0);
                        obj.button5.Text = "隐藏";
                    }
                    else
                    {
                        Public_RegistryOperat_WriteValue(Registry.CurrentUser, RegistrySubKeys_HideIconsPackages, ComputerIcon_RegitstryKey, "1", RegistryValueKind.DWord, false, false, false);
                        obj.button5.Location = new Point(0, 0);
                        obj.button5.Text = "显示";
                    }
                    break;
            }
        }
        public static void SystemStyle_GetPowerMgrIconShowType(Form_SystemView obj)
        {
        }
        /// <summary>
        /// 用户空间对象使用的事件(用户空间：系统外观)
        /// </summary>
        /// <param name="FunctionIndex">当前功能编号</param>
        /// <param name="ObjForm">当前用户空间对象</param>
        public static void SystemStyle_Enter(int FunctionIndex, Form_SystemView ObjForm)
        {
            // Only the minor version number is tested; when it is 2, button23 is relabeled here
            // and case 5 selects tab 5 instead of 4.
            if (Environment.OSVersion.Version.Minor==2)
            {
                ObjForm.button23.Text = "Windows 8\"开始\" 屏幕";
            }
            // Each case highlights one of five navigation buttons by swapping the two theme
            // colors, resets the other four and selects the matching tab. Every case makes ten
            // color-getter calls, and each call reads the config file again. An index outside 1 to
            // 5 changes nothing beyond the button23 label above.
            switch (FunctionIndex)
            {
                // The highlighted button takes the other color as background and the background
                // color as text, the reverse of the four plain buttons.
                case 1:
                    ObjForm.button1.BackColor = Public_GetColorStyle_OtherColor();
                    ObjForm.tabControl1.SelectedIndex = 0;
                    ObjForm.button1.ForeColor = Public_GetColorStyle_BackColor();
                    ObjForm.button2.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button2.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button3.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button3.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button4.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button4.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button23.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button23.ForeColor = Public_GetColorStyle_OtherColor();
                    // Only this case refreshes the desktop-icon toggles from the registry, each
                    // time the first function is entered.
                    SystemStyle_LoadDesktopIconsShowType(ObjForm);
                    break;
                case 2:
                    ObjForm.button2.BackColor = Public_GetColorStyle_OtherColor();
                    ObjForm.tabControl1.SelectedIndex = 1;
                    ObjForm.button2.ForeColor = Public_GetColorStyle_BackColor();
                    ObjForm.button1.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button1.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button3.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button3.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button4.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button4.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button23.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button23.ForeColor = Public_GetColorStyle_OtherColor();
                    break;
                case 3:
                    ObjForm.button3.BackColor = Public_GetColorStyle_OtherColor();
                    ObjForm.tabControl1.SelectedIndex = 2;
                    ObjForm.button3.ForeColor = Public_GetColorStyle_BackColor();
                    ObjForm.button2.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button2.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button1.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button1.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button4.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button4.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button23.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button23.ForeColor = Public_GetColorStyle_OtherColor();
                    break;
                case 4:
                    ObjForm.button4.BackColor = Public_GetColorStyle_OtherColor();
                    ObjForm.tabControl1.SelectedIndex = 3;
                    ObjForm.button4.ForeColor = Public_GetColorStyle_BackColor();
                    ObjForm.button2.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button2.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button3.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button3.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button1.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button1.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button23.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button23.ForeColor = Public_GetColorStyle_OtherColor();
                    break;
                case 5:
                    // Tab 4 is the default; the same minor-version test as above moves it to 5.
                    int StartMenuTab = 4;
                    if (Environment.OSVersion.Version.Minor == 2)
                    {
                        StartMenuTab = 5;
                    }
                    ObjForm.button23.BackColor = Public_GetColorStyle_OtherColor();
                    ObjForm.tabControl1.SelectedIndex = StartMenuTab;
                    ObjForm.button23.ForeColor = Public_GetColorStyle_BackColor();
                    ObjForm.button2.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button2.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button3.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button3.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button1.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button1.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button4.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button4.ForeColor = Public_GetColorStyle_OtherColor();
                    break;
            }
        }
        /// <summary>
        /// 用户空间对象使用的事件(用户空间：系统引导)
        /// </summary>
        /// <param name="FunctionIndex">当前功能编号</param>
        /// <param name="ObjForm">当前用户空间对象</param>
        public static void SystemBoot_Enter(int FunctionIndex, Form_SystemBoot ObjForm)
        {
            // Two-tab version of the same highlighting: the chosen button gets the other color as
            // background and the background color as text, the other button the reverse, and tab
            // FunctionIndex - 1 is selected. Any other index changes nothing.
            switch (FunctionIndex)
            {
                case 1:
                    ObjForm.button1.BackColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button1.ForeColor = Public_GetColorStyle_BackColor();
                    ObjForm.button2.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button2.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.tabControl1.SelectedIndex = 0;
                    break;
                case 2:
                    ObjForm.button2.BackColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button2.ForeColor = Public_GetColorStyle_BackColor();
                    ObjForm.button1.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button1.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.tabControl1.SelectedIndex = 1;
                    break;
            }
        }
        /// <summary>
        /// 用户空间对象使用的事件(用户空间：右键菜单)
        /// </summary>
        /// <param name="FunctionIndex">当前功能编号</param>
        /// <param name="ObjForm">当前用户空间对象</param>
        public static void RightMenu_Enter(int FunctionIndex, Form_RightMenu ObjForm)
        {
            // Same two-button highlighting as the boot panel, applied to the right-menu form:
            // index 1 selects tab 0 and index 2 selects tab 1, and other indexes leave the form as
            // it was.
            switch (FunctionIndex)
            {
                case 1:
                    ObjForm.button1.BackColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button1.ForeColor = Public_GetColorStyle_BackColor();
                    ObjForm.button2.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button2.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.tabControl1.SelectedIndex = 0;
                    break;
                case 2:
                    ObjForm.button2.BackColor = Public_GetColorStyle_OtherColor();
                    ObjForm.button2.ForeColor = Public_GetColorStyle_BackColor();
                    ObjForm.button1.BackColor = Public_GetColorStyle_BackColor();
                    ObjForm.button1.ForeColor = Public_GetColorStyle_OtherColor();
                    ObjForm.tabControl1.SelectedIndex = 1;
                    break;
            }
        }
    }
}
