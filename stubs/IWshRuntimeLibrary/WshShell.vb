' Stand-in for Windows Script Host's COM object model (IWshRuntimeLibrary), which can't be had
' off Windows; CreateLink compiles it in, as it would embed the interop types. It holds only what
' CreateLink calls; Save writes the shortcut as plain "Name=value" lines at the path given to
' CreateShortcut.

Namespace IWshRuntimeLibrary

    Public Class IWshShell_Class
        Public Function CreateShortcut(ByVal PathLink As String) As IWshShortcut
            Return New IWshShortcut(PathLink)
        End Function
    End Class

    Public Class IWshShortcut
        Public Arguments As String = ""
        Public Description As String = ""
        Public IconLocation As String = ""
        Public TargetPath As String = ""
        Public WindowStyle As Integer = 1
        Private ReadOnly FullName As String

        Friend Sub New(ByVal PathLink As String)
            FullName = PathLink
        End Sub

        Public Sub Save()
            System.IO.File.WriteAllLines(FullName, New String() {
                "TargetPath=" & TargetPath,
                "Arguments=" & Arguments,
                "Description=" & Description,
                "IconLocation=" & IconLocation,
                "WindowStyle=" & WindowStyle})
        End Sub
    End Class

End Namespace
