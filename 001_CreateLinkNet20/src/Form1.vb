Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any failure, including fewer than five arguments or one shorter than three characters,
        ' ends the process at once with exit code 1, so no window is ever shown.
        Try
            'Je crée l'argument pour la création du raccourci
            Dim arg1 As String = Strings.Right(My.Application.CommandLineArgs.Item(0), Len(My.Application.CommandLineArgs.Item(0)) - 3)
            ' Each argument loses its first three characters, whatever they are, and its position
            ' alone sets its role. For example, "/t:C:\app.exe" gives "C:\app.exe".
            Dim arg2 As String = Strings.Right(My.Application.CommandLineArgs.Item(1), Len(My.Application.CommandLineArgs.Item(1)) - 3)
            Dim arg3 As String = Strings.Right(My.Application.CommandLineArgs.Item(2), Len(My.Application.CommandLineArgs.Item(2)) - 3)
            Dim arg4 As String = Strings.Right(My.Application.CommandLineArgs.Item(3), Len(My.Application.CommandLineArgs.Item(3)) - 3)
            Dim arg5 As String = Strings.Right(My.Application.CommandLineArgs.Item(4), Len(My.Application.CommandLineArgs.Item(4)) - 3)

            Dim shObj As New IWshRuntimeLibrary.IWshShell_Class
            Dim aLink As IWshRuntimeLibrary.IWshShortcut
            aLink = shObj.CreateShortcut(arg1)
            With aLink
                .Arguments = arg3
                .Description = arg4
                .IconLocation = arg5
                .TargetPath = arg2
                .WindowStyle = 1
                ' The shortcut file is written to disk only here.
                .Save()
            End With
            End
        Catch ex As Exception
            Environment.Exit(1)
        End Try
    End Sub
End Class
