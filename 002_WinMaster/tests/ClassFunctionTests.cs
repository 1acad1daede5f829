/*
 * xUnit tests that drive Class_Function's public helpers against real files, process environment
 * variables and the current user's registry, then read the results back directly. Each test class
 * instance gets a fresh temporary folder from TestFiles.NewFolder, so file tests don't see each
 * other's output. Variables such as WINMASTER_TEST_DIR and windir stay set for later tests in the
 * same process. The assembly-wide switch that turns off parallel runs keeps tests from racing on
 * them.
 */
using System;
using System.Drawing;
using System.IO;
using System.Text;
using System.Windows.Forms;
using Microsoft.Win32;
using WinMaster.Properties;
using Xunit;

namespace WinMaster.Tests
{
    public class ClassFunctionTests
    {
        /// <summary>
        /// xUnit builds a new instance for every test, so each test gets its own folder.
        /// </summary>
        private readonly string TempDir = TestFiles.NewFolder();

        [Fact]
        public void CreateLinkWritesTheShortcutThroughCreateLinkExe()
        {
            string Lnk = Path.Combine(TempDir, "a.lnk");
            Assert.True(Class_Function.Public_CreateLink(Lnk, "/usr/bin/xterm", "-hold", "Terminal", "/tmp/t.ico,0", false, false));
            // The expected lines show the helper writing plain key=value text to the .lnk path.
            // With both trailing flags false, the file ends in WindowStyle=1.
            Assert.Equal(new[] { "TargetPath=/usr/bin/xterm", "Arguments=-hold", "Description=Terminal", "IconLocation=/tmp/t.ico,0", "WindowStyle=1" }, File.ReadAllLines(Lnk));
        }

        [Fact]
        public void ShellProgramsRunsACommandAndWaitsForIt()
        {
            string Marker = Path.Combine(TempDir, "ran");
            // The command sleeps a second before it writes the marker. Reading the marker straight
            // afterwards only passes if the last argument, true, makes the call wait for the
            // process to end.
            Assert.True(Class_Function.Public_ShellPrograms("/bin/sh", "-c \"sleep 1; echo ok > " + Marker + "\"", false, false, false, true));
            Assert.Equal("ok", File.ReadAllText(Marker).Trim());
            // A program path that doesn't exist must give false rather than throw.
            Assert.False(Class_Function.Public_ShellPrograms(Path.Combine(TempDir, "missing"), "", false, false, false, true));
        }

        [Fact]
        public void CreateRunAsAdminVbsReplacesTheScriptWithTheResourceText()
        {
            // The script lives under the application's Programs folder. The folder is created and
            // seeded with other text, so the test proves the helper overwrites the file rather
            // than only creating it.
            string Script = Path.Combine(Application.StartupPath, "Programs", "RunAsAdmin.vbs");
            Directory.CreateDirectory(Path.GetDirectoryName(Script));
            File.WriteAllText(Script, "an older script");
            Class_Function.Public_CreateRunAsAdminVBS();
            // Reading with Encoding.Unicode must give back the RunAsAdmin resource text exactly,
            // so the helper has to write the script in that encoding.
            Assert.Equal(Resources.RunAsAdmin, File.ReadAllText(Script, Encoding.Unicode));
            Assert.Contains("\"runas\"", Resources.RunAsAdmin);
        }

        [Fact]
        public void McfValuesAreWrittenReadBackAndVerified()
        {
            string Mcf = TempDir + "\\Test.mcf";
            Environment.SetEnvironmentVariable("WINMASTER_TEST_DIR", TempDir);
            // Writing Home twice checks that the second write replaces the first. The MainInfo
            // write checks that a second section can live in the same file.
            Class_Function.Public_WriteMCFValue("Paths", "Home", "first", "Config", false, Mcf);
            Class_Function.Public_WriteMCFValue("Paths", "Home", "%WINMASTER_TEST_DIR%\\home", "Config", false, Mcf);
            Class_Function.Public_WriteMCFValue("MainInfo", "Extra", "x", "Config", false, Mcf);
            // Section and key lookups ignore case ("paths", "HOME"). With expansion off, the
            // stored %WINMASTER_TEST_DIR% text comes back unchanged.
            Assert.Equal("%WINMASTER_TEST_DIR%\\home", Class_Function.Public_GetMCFValue("paths", "HOME", "none", false, Mcf));
            // With the fourth argument true, the variable is expanded: %WINMASTER_TEST_DIR%\home
            // becomes TempDir followed by \home.
            Assert.Equal(TempDir + "\\home", Class_Function.Public_GetMCFValue("Paths", "Home", "none", true, Mcf));
            Assert.Equal("x", Class_Function.Public_GetMCFValue("MainInfo", "Extra", "none", false, Mcf));
            // A missing key and a missing file both give the supplied default.
            Assert.Equal("none", Class_Function.Public_GetMCFValue("Paths", "Missing", "none", false, Mcf));
            Assert.Equal("none", Class_Function.Public_GetMCFValue("Paths", "Home", "none", false, TempDir + "\\None.mcf"));
            // Verification matches the file type written with each value ("Config") without regard
            // to case, so "config" passes and "Theme" fails. A file that doesn't exist also fails.
            Assert.True(Class_Function.Public_VerifyMCFConfigFile(Mcf, "config", false));
            Assert.False(Class_Function.Public_VerifyMCFConfigFile(Mcf, "Theme", false));
            Assert.False(Class_Function.Public_VerifyMCFConfigFile(TempDir + "\\None.mcf", "Config", false));
        }

        [Fact]
        public void RegistryValuesAndSubKeysAreKeptUnderMissingParents()
        {
            // A fresh GUID segment keeps each run apart. A and B don't exist beforehand, so the
            // first write must create every missing parent key.
            string[] Keys = { "Software", "WinMasterTests", Guid.NewGuid().ToString("N"), "A", "B" };
            string Path_ = string.Join("\\", Keys);
            try
            {
                Assert.True(Class_Function.Public_RegistryOperat_WriteValue(Registry.CurrentUser, Keys, "Name", "value", RegistryValueKind.String, false, false, false));
                Assert.Equal("value", Class_Function.Public_RegistryOperat_GetValue(Registry.CurrentUser, Keys, "Name", "none", false, false, false));
                // Once the value is deleted, reading it falls back to the default.
                Assert.True(Class_Function.Public_RegistryOperat_DeleteValue(Registry.CurrentUser, Keys, "Name", false, false));
                Assert.Equal("none", Class_Function.Public_RegistryOperat_GetValue(Registry.CurrentUser, Keys, "Name", "none", false, false, false));
                Assert.True(Class_Function.Public_RegistryOperat_CreateSubKey(Registry.CurrentUser, Keys, "C", false, false));
                // Creating and deleting the sub-key are checked by opening the key directly, not
                // through the helper.
                Assert.NotNull(Registry.CurrentUser.OpenSubKey(Path_ + "\\C"));
                Assert.True(Class_Function.Public_RegistryOperat_DeleteSubKey(Registry.CurrentUser, Keys, "C", false, false));
                Assert.Null(Registry.CurrentUser.OpenSubKey(Path_ + "\\C"));
            }
            finally
            {
                // Removes the whole per-run tree even when an assertion fails. The false argument
                // means no error is raised if the tree is already gone.
                Registry.CurrentUser.DeleteSubKeyTree("Software\\WinMasterTests\\" + Keys[2], false);
            }
        }

        [Fact]
        public void RegistryCallsThatMayNotCreateAMissingKeyGiveTheDefault()
        {
            // This GUID key is never created, so every call below meets a missing key.
            string[] Keys = { "Software", "WinMasterTests", Guid.NewGuid().ToString("N") };
            // Any Form_MessageBoxDialog that opens during these calls is answered with its second
            // button, so the calls go on without a person present.
            using (new DialogAnswer<Form_MessageBoxDialog>(Box => Box.button_B2.PerformClick()))
            {
                // With the flag set to true in each call, reading gives the default, and the
                // write, delete and create calls return false.
                Assert.Equal("none", Class_Function.Public_RegistryOperat_GetValue(Registry.CurrentUser, Keys, "Name", "none", false, true, false));
                Assert.False(Class_Function.Public_RegistryOperat_WriteValue(Registry.CurrentUser, Keys, "Name", "value", RegistryValueKind.String, false, true, false));
                Assert.False(Class_Function.Public_RegistryOperat_DeleteValue(Registry.CurrentUser, Keys, "Name", true, false));
                Assert.False(Class_Function.Public_RegistryOperat_CreateSubKey(Registry.CurrentUser, Keys, "C", true, false));
                Assert.False(Class_Function.Public_RegistryOperat_DeleteSubKey(Registry.CurrentUser, Keys, "C", true, false));
            }
            // Once the block ends, the key must still be absent, which shows that none of the five
            // calls created it.
            Assert.Null(Registry.CurrentUser.OpenSubKey(string.Join("\\", Keys)));
        }

        [Fact]
        public void FilesAndFoldersAreMadeAtPathsWithEnvironmentVariables()
        {
            Environment.SetEnvironmentVariable("WINMASTER_TEST_DIR", TempDir);
            string Source = Path.Combine(TempDir, "source.txt");
            File.WriteAllText(Source, "text");
            // Both the folder and the copy target are given through %WINMASTER_TEST_DIR%, so the
            // helpers must expand the variable before they touch the disk.
            Assert.True(Class_Function.Public_IOOperat_CreateNewFolder("%WINMASTER_TEST_DIR%", "New"));
            Assert.True(Class_Function.Public_IOOperat_CopyFile(Source, "%WINMASTER_TEST_DIR%\\New\\copy.txt", false));
            Assert.Equal("text", File.ReadAllText(Path.Combine(TempDir, "New", "copy.txt")));
            // Copying again onto the existing file with the false flag must return false.
            Assert.False(Class_Function.Public_IOOperat_CopyFile(Source, "%WINMASTER_TEST_DIR%\\New\\copy.txt", false));
        }

        [Fact]
        public void PathsAreResolvedFromEnvironmentVariablesAndTheWindowsFolder()
        {
            Environment.SetEnvironmentVariable("WINMASTER_TEST_DIR", TempDir);
            // windir points at the temp folder, so the Windows-folder lookup finds lib.dll there.
            Environment.SetEnvironmentVariable("windir", TempDir);
            File.WriteAllText(Path.Combine(TempDir, "lib.dll"), "");
            Assert.Equal(TempDir + "\\x", Class_Function.Public_ConvertSystemVarToTrueLocation("%WINMASTER_TEST_DIR%\\x"));
            // An undefined variable is left as written rather than becoming empty.
            Assert.Equal("%WINMASTER_NO_SUCH_VAR%\\x", Class_Function.Public_ConvertSystemVarToTrueLocation("%WINMASTER_NO_SUCH_VAR%\\x"));
            // A bare name that exists in the Windows folder becomes its full path. A name that
            // doesn't exist comes back unchanged.
            Assert.Equal(TempDir + "\\lib.dll", Class_Function.Public_FileLocationWithoutFullTrueLocation("lib.dll"));
            Assert.Equal("none.dll", Class_Function.Public_FileLocationWithoutFullTrueLocation("none.dll"));
        }

        [Fact]
        public void DesktopWallpaperIsTheOneTheDesktopNames()
        {
            Environment.SetEnvironmentVariable("WALLPAPER", "/usr/share/backgrounds/sea.png");
            // The test expects the helper to report the path held in the WALLPAPER variable.
            Assert.Equal("/usr/share/backgrounds/sea.png", Class_Function.Public_GetDesktopWallpaper());
        }

        [Fact]
        public void IconsAreLoadedFromTheFileOrElseFromMgres()
        {
            ImageList Images = new ImageList { ColorDepth = ColorDepth.Depth32Bit };
            // A good source and a missing file each add one image, so the count is 2. The first
            // image is red, while the entry for the missing file is transparent (alpha 0) at the
            // sampled pixel.
            Class_Function.Public_LoadIconsFormResourcesFileToImagesList(TestFiles.RedPicture(TempDir) + ",0", Images);
            Class_Function.Public_LoadIconsFormResourcesFileToImagesList(Path.Combine(TempDir, "none.ico") + ",0", Images);
            Assert.Equal(2, Images.Images.Count);
            Assert.Equal(Color.Red.ToArgb(), ((Bitmap)Images.Images[0]).GetPixel(8, 8).ToArgb());
            Assert.Equal(0, ((Bitmap)Images.Images[1]).GetPixel(8, 8).A);
        }
    }
}
