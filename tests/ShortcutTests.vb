Imports System.IO
Imports SimpleGame2.OffLine.Installer

''' <summary>
''' Checks the desktop shortcut that the menu, the installer class and installutil write, reading it
''' back in the stub's format of one field per line.
''' </summary>
Public Class ShortcutTests

    ''' <summary>
    ''' The desktop path comes from the environment, which RunWithMono changes through HOME for a
    ''' child process only.
    ''' </summary>
    Private Shared ReadOnly Shortcut As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "SimpleGame2.lnk")

    ''' <summary>The lines a shortcut to the program's own exe holds: target, working folder, icon.</summary>
    Private Shared Function ToTheProgram() As String()
        Dim folder As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
        ' The backslashes are joined in as written, whatever separator the platform uses.
        Return {folder & "\SimpleGame2.exe", folder, folder & "\SimpleGame2.ico,0"}
    End Function

    ''' <summary>
    ''' xUnit builds the class anew for each test, so every test starts with the desktop folder
    ''' present and no shortcut on it.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.GetDirectoryName(Shortcut))
        File.Delete(Shortcut)
    End Sub

    <Fact>
    Public Sub MenuWritesTheDesktopShortcutToTheProgram()
        Using frm As Form1 = Started(NewStorageFolder())
            frm.CreateShortcutToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal(ToTheProgram(), File.ReadAllLines(Shortcut))
    End Sub

    <Fact>
    Public Sub InstallAndCommitWriteTheShortcutAndShowTheMessage()
        Dim installer As New InstallerClass()
        Dim state As New Hashtable()
        installer.Install(state)
        ' Install alone writes nothing; the shortcut waits for the commit.
        Assert.False(File.Exists(Shortcut))
        ' Mono's installutil raises the commit events itself, through their On methods.
        Dim shown As List(Of String) = Answering(
            Sub()
                installer.Commit(state)
                For Each name As String In {"OnCommitting", "OnCommitted"}
                    installer.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(installer, {state})
                Next
            End Sub, Ok)
        Assert.Equal({"A shortcut to Simple Game 2 has been created on your desktop. Use it to start this program"}, shown)
        Assert.Equal(ToTheProgram(), File.ReadAllLines(Shortcut))
    End Sub

    <Fact>
    Public Sub InstallUtilWritesTheShortcutToTheProgramNotToItself()
        Dim home As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(home, "Desktop"))
        ' installutil comes from the running runtime's folder and is started from the program's
        ' folder, and the shortcut must still point at SimpleGame2.exe.
        Dim installUtil As String = Path.Combine(Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory(), "installutil.exe")
        ' Without a display the message fails, quietly, after the shortcut is written.
        RunWithMono($"""{installUtil}"" SimpleGame2.exe", home, Path.GetDirectoryName(GetType(Form1).Assembly.Location), withDisplay:=False)
        ' With HOME set to the new folder, the shortcut lands in its Desktop subfolder.
        Assert.Equal(ToTheProgram(), File.ReadAllLines(Path.Combine(home, "Desktop", "SimpleGame2.lnk")))
    End Sub

End Class
