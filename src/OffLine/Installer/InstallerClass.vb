Imports System.ComponentModel
Imports System.Configuration
Imports System.Configuration.Install

Namespace OffLine.Installer
''' <summary>
''' Lets installer tools find and run this class.
''' </summary>
<RunInstaller(True)>
Public Class InstallerClass
    Inherits System.Configuration.Install.Installer

    Public Sub New()
        MyBase.New()

    End Sub
    Private Sub MyInstaller_Committing(sender As Object, e As System.Configuration.Install.InstallEventArgs) Handles Me.Committing
        'This event only occurs once the UI has finished gathering information
    End Sub

    ''' <summary>
    ''' This runs from inside MyBase.Commit. The empty Catch keeps a shortcut or message failure
    ''' from failing the install.
    ''' </summary>
    Private Sub MyInstaller_Committed(sender As Object, e As System.Configuration.Install.InstallEventArgs) Handles Me.Committed
        'This event only occurs after our custom Commit method completes
        Try
            CreateShortcutWithDefaultFolder()
            MsgBox("A shortcut to Simple Game 2 has been created on your desktop. Use it to start this program")
        Catch
        End Try
    End Sub
    Public Overrides Sub Install(ByVal savedState As System.Collections.IDictionary)
        'MyBase must be first to activate your previously written events.
        MyBase.Install(savedState)

    End Sub

    ''' <summary>
    ''' MyBase.Commit raises Committing and Committed, so without it the desktop shortcut is never
    ''' made.
    ''' </summary>
    Public Overrides Sub Commit(ByVal savedState As System.Collections.IDictionary)
        'this code will be executing before the Committing event has been raised
        MyBase.Commit(savedState)

    End Sub

    ''' <summary>
    ''' The base call undoes the base installer's work and must stay.
    ''' </summary>
    Public Overrides Sub Rollback(ByVal savedState As System.Collections.IDictionary)
        'Add any actions to take when a rollback is enacted manually
        'by the user. 
        MyBase.Rollback(savedState)


    End Sub


End Class
End Namespace
