' Stand-in for the Windows Script Host COM library (IWshRuntimeLibrary), which is not there off
' Windows. Save writes the shortcut file at the path it was made for, holding the target, the
' working folder and the icon, one to a line.
Namespace Global.IWshRuntimeLibrary

    Public Class WshShellClass
        Public Function CreateShortcut(PathLink As String) As IWshShortcut
            Return New IWshShortcut(PathLink)
        End Function
    End Class

    Public Class IWshShortcut
        Private ReadOnly strPathLink As String
        Public Property TargetPath As String = ""
        Public Property WorkingDirectory As String = ""
        Public Property IconLocation As String = ""

        Friend Sub New(PathLink As String)
            strPathLink = PathLink
        End Sub

        Public Sub Save()
            IO.File.WriteAllLines(strPathLink, {TargetPath, WorkingDirectory, IconLocation})
        End Sub
    End Class

End Namespace
