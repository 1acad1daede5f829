''' <summary>
''' Runs the CreateLink executable with a fresh temporary shortcut path and checks the Name=value
''' lines its shortcut Save writes there, or that no file appears at all when arguments are missing
''' or too short.
''' </summary>
Public Class CreateLinkTests

    Private Shared Function RunCreateLink(ByVal ParamArray Args() As String) As String
        ' A new GUID per call keeps each run's shortcut file separate from every other run's.
        Dim Lnk As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".lnk")
        ' Arguments are joined with single spaces, so one containing a space would reach
        ' CreateLink as two.
        Dim Info As New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CreateLink.exe"), "/A=" & Lnk & " " & String.Join(" ", Args))
        Info.UseShellExecute = False
        Using Proc As Process = Process.Start(Info)
            Assert.True(Proc.WaitForExit(60000), "CreateLink did not end")
        End Using
        Return Lnk
    End Function

    <Fact>
    Public Sub WritesTheShortcutFromFiveArguments()
        Dim Lnk As String = RunCreateLink("/B=/usr/bin/xterm", "/C=-hold", "/D=Terminal", "/E=/tmp/t.ico,0")
        ' The last line matches the shortcut's default WindowStyle of 1.
        Assert.Equal(New String() {"TargetPath=/usr/bin/xterm", "Arguments=-hold", "Description=Terminal", "IconLocation=/tmp/t.ico,0", "WindowStyle=1"}, File.ReadAllLines(Lnk))
        File.Delete(Lnk)
    End Sub

    <Theory>
    <InlineData("/B=/usr/bin/xterm", "/C=-hold", "/D=Terminal")>
    <InlineData("/B=/usr/bin/xterm", "/C=-hold", "/D=Terminal", "ab")>
    Public Sub EndsWithoutAShortcutWhenAnArgumentIsMissingOrTooShort(ByVal ParamArray Args() As String)
        Assert.False(File.Exists(RunCreateLink(Args)))
    End Sub
End Class
