''' <summary>
''' Shows a product key and checks a typed registration key against
''' Calculate_Registration_Access_Key for that product key. The constructor stores the key passed in
''' and, when it is not empty, prefills txtRego from Get_Settings_Registration_Access_Key. Load then
''' copies the stored key into txtProductKey. The ShowDialog overload returns passReturn after the
''' form closes: the trimmed key on a match, "0" on Exit, "" when nothing was entered. A mismatch
''' sets "0" but keeps the form open for another try. chkAgreement turns btnOK on and off, and
''' btnAgreement enables that checkbox once the agreement dialog closes.
''' </summary>
Public Class frmRegistration
    Dim passRegKeyForDisplay As String = ""

    Dim passReturn As String = ""

    Public Sub New(ByRef _passRegKeyForDisplay As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' In VB a String compared with = Nothing is also True for "", so an empty key takes this
        ' branch and txtRego starts blank.
        If _passRegKeyForDisplay = Nothing Then
            passRegKeyForDisplay = ""
            txtRego.Text = ""
        Else
            passRegKeyForDisplay = _passRegKeyForDisplay
            txtRego.Text = Get_Settings_Registration_Access_Key()
        End If
        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub frmRegistration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtProductKey.Text = passRegKeyForDisplay
    End Sub

    ''' <summary>
    ''' Hides the base ShowDialog so callers get the string result. If the form is closed any other
    ''' way, such as with the window's close box, the caller gets whatever passReturn already held,
    ''' which starts as "".
    ''' </summary>
    Public Overloads Function ShowDialog() As String
        MyBase.ShowDialog()
        Return passReturn
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        If Len(txtRego.Text) = 0 Then
            MsgBox("No registration key has been entered")
            passReturn = ""
            txtProductKey.Text = ""
        ElseIf Calculate_Registration_Access_Key(txtProductKey.Text) = Trim(txtRego.Text) Then
            passReturn = Trim(txtRego.Text)
        Else
            MsgBox("Registration key does not appear to be correct. Try Again")
            passReturn = "0"
            Exit Sub
        End If

        Me.Close()

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        passReturn = "0"
        Me.Close()
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Clipboard.SetDataObject(txtProductKey.Text, True)
    End Sub

    Private Sub chkAgreement_CheckedChanged(sender As Object, e As EventArgs) Handles chkAgreement.CheckedChanged
        If (Me.chkAgreement.Checked) Then
            Me.btnOK.Enabled = True
        Else
            Me.btnOK.Enabled = False
        End If
    End Sub

    Private Sub btnAgreement_Click(sender As Object, e As EventArgs) Handles btnAgreement.Click
        Dim frmA As frmAgreement = New frmAgreement()
        frmA.ShowDialog()
        Me.chkAgreement.Enabled = True
    End Sub

    Private Sub txtRego_TextChanged(sender As Object, e As EventArgs) Handles txtRego.TextChanged

    End Sub
End Class
