Imports IWshRuntimeLibrary     'Used in Create Shortcut

Public Class MyVerticalProgressBar
    Inherits System.Windows.Forms.ProgressBar

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim oCP As CreateParams = MyBase.CreateParams
            ' CreateParams is read when the window handle is created, so the &H4 bit applies from
            ' creation on. Or keeps the base style bits.
            oCP.Style = oCP.Style Or &H4
            Return oCP
        End Get
    End Property
End Class


Module RegoFunctions

    Public glbRegistrationKey As String = ""
    Public glbRegistrationAccessKey As String = ""


    Public Sub RegistrationRoutines()

        Dim strFolder As String
        'Global Variables here and Program_Setup 

        'Returns the product code bbbbbssssdddd WHERE:
        'bbbbb is which board is being used (always four chars), in this case SB
        'ssss in the product code (always four chars) 
        'dddd is the date of registration and then calls the rego display form 
        'Form Public Function sets, if appropriate, the registration date (YYDDMM) when program was first 
        ' run on this computer

        glbRegistrationKey = Get_Settings_Registration_Key() 'Name of software is in global string 

        'Create a shortcut on the users desktop if this is the first time this has been run.  
        strFolder = My.Application.Info.DirectoryPath


        ' GetSetting and SaveSetting use the current user's registry area, so "first run" is per
        ' Windows user, not per computer.
        If glbRegistrationKey = "" Then         'First Time screen is run will only occur once per installation
            Select Case MsgBox("This is the first time this program has been run on this computer" & vbCrLf &
                               "Do you want to create a desktop shortcut?", MsgBoxStyle.YesNo)
                Case MsgBoxResult.Yes
                    CreateShortcutWithDefaultFolder()
                Case Else
                    MsgBox("By answering 'no' the desktop shortcut will not be created." & vbCrLf &
                           "If you need one later you can create it using the 'Create Desktop Shortcut' at top of page ")
            End Select
            ' The key is saved only after the shortcut prompt, so a run ended during the prompt
            ' asks again next time.
            glbRegistrationKey = Calculate_Registration_Key()
            Save_Settings_Registration_Key(glbRegistrationKey)
        End If

        ' End stops the process at once, and no form gets to close normally.
        If glbRegistrationKey = "" Then
            MsgBox("Cannot calculate the Registration key. Something is very wrong on this computer. Contact support")
            End
        End If

        glbRegistrationAccessKey = Get_Settings_Registration_Access_Key()     'See if there is a Registration AccessKey in storage

        Check_Registration_Required(glbRegistrationKey, glbRegistrationAccessKey, 30) 'Check to see if the program can still be run
    End Sub

    Public Sub CreateShortcutWithDefaultFolder()

        Dim strFolder As String
        strFolder = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        ' The exe and icon names must match the files in the program folder, which is also the
        ' shortcut's working folder.
        CreateShortcut("SimpleGame2", strFolder & "\SimpleGame2.exe", strFolder, "SimpleGame2.ico")
    End Sub

    Public Function CreateShortcut(PassShortcutName As String, PassExecName As String,
                                  PassStartupFolderName As String, Optional PassIconfilename As String = "") As Boolean
        'Creates the required icon on the desktop for current user only

        Try
            Dim oShell As New WshShellClass()

            Dim oLink As IWshShortcut

            Dim strShortCutFolder As String

            'Put shortcut on Desktop
            strShortCutFolder = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

            ' The file lands on the current user's desktop as the shortcut name plus ".lnk".
            oLink = oShell.CreateShortcut(strShortCutFolder & "\" & PassShortcutName & ".lnk")
            With oLink
                .TargetPath = PassExecName
                .WorkingDirectory = PassStartupFolderName
                If Len(PassIconfilename) > 0 Then
                    ' The ",0" suffix selects the first icon in the file.
                    .IconLocation = PassStartupFolderName & "\" & PassIconfilename & ",0"
                End If
                .Save()
            End With
        Catch ex As Exception
            ' Any failure shows one message and returns False, and success returns True.
            MsgBox("Shortcut could not be created")
            Return False

        End Try
        Return True
    End Function

    Public Function Get_Settings_Registration_Key() As String
        '----------------------------------------------------------------------
        'Loads the last Registration key from storage. If key has  
        'not been created then a blank is returned
        ' Registration key format is SSDDMMYYhhmmsshhmmXXXXXXXXX 
        ' SS is the Product Code, DDMMYY is Date registered and hhmm is Hours and minutes
        'ss is the seconds registered + the second part of the date 
        'ss is used to make the key more unique for churn (repeat) checking
        'Rest of the string is SSDD
        'Used to generate the access code

        Dim strRegoKey As String


        'Create the Registration key stored in the registry
        strRegoKey = GetSetting(DecodeProductCode(glbProductCode), "Rego", "RegoKey", "*")

        ' The "*" default tells a never-stored key apart from a stored one. A stored "*" also
        ' reads as blank.
        If strRegoKey = "*" Then strRegoKey = ""     'Sets to blank if never been run
        Return strRegoKey
    End Function

    Public Function Get_Settings_Registration_Access_Key() As String
        '----------------------------------------------------------------------
        'Loads the last Registration Access key from storage. If key has  
        'not been created then a blank is returned
        ' Registration key format is SSDDMMYYhhmmsshhmmXXXXXXXXX 
        ' SS is the Product Code, DDMMYY is Date registered and hhmm is Hours and minutes
        'ss is the seconds registered + the second part of the date 
        'ss is used to make the key more unique for churn (repeat) checking
        'Rest of the string is SSDD
        'Used to generate the access code

        Dim strRegoAccessKey As String

        'Create the Registration key stored in the registry
        strRegoAccessKey = GetSetting(DecodeProductCode(glbProductCode), "Rego", "AccessKey", "*")

        If strRegoAccessKey = "*" Then strRegoAccessKey = ""     'Sets to blank if never been run
        Return strRegoAccessKey
    End Function

    Public Sub Save_Settings_Registration_Key(PassRegKey As String)
        'try to write Regokey to the registry. 
        SaveSetting(DecodeProductCode(glbProductCode), "Rego", "RegoKey", PassRegKey)
    End Sub

    Public Sub Save_Settings_Access_Key(PassAccessKey As String)
        'try to write AcessKey to the registry. 
        SaveSetting(DecodeProductCode(glbProductCode), "Rego", "AccessKey", PassAccessKey)
    End Sub

    ''' <summary>
    ''' With .NET date patterns this gives 12 zero-padded digits: seconds, day, minutes, two-digit
    ''' year, 24-hour hour, month. Extract_Date_from_Reg_Key relies on day at 3-4, year at 7-8 and
    ''' month at 11-12.
    ''' </summary>
    Public Function Calculate_Registration_Key() As String
        'Creates a registration key based on date and time and the product code
        'Used to create one if registration rules
        Return Format(Now, "ssddmmyyHHMM")  'This string will be converted to above
    End Function

    ''' <summary>
    ''' Takes the 12-digit stored key and inserts four letters: after char 2 (from char 2), after
    ''' char 4 (from char 4), after char 7 (from char 9) and before char 10 (from char 12). Digits
    ''' 1-9 give A-I, and 0 gives X, P, Z or T by position. With "S2", "123456789012" becomes
    ''' "S212B34D567I89B012".
    ''' </summary>
    Public Function Convert_Registration_Key_For_Display(passRegKey As String) As String
        'Converts a 12 char plus the product 4 char key of the form
        'SSDDMMYYHHMMSSDD
        'To a friendlier format to display on screens and reports
        'Will be of the form bbbbbSSmmYY-HH-MM-XX-SS-PP-DD-Y
        'bbbbb is the product string (current value is SBBUD for Simple Budget)
        'mm is the month, YY is the year, HH is the hours, MM is minutes, XX is the first digit of seconds
        'SS is the second digit of seconds, DD - The day is embedded into it as follows 
        '01=A  02=B  03=C  04=D  05=E  06=F  07=G  08=H  09=I  10=J  11=K  00=X
        'Day starts with the Capital of the first letter of the number above (eg 02 would be B for example)
        'PP is the first 2 chars of the Product code (if any)
        'DD is the day
        'Y is the last char of the year

        Dim strAns As String = ""
        Dim strChars() As String = {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K"}
        Dim strTemp(18) As String
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim strT As String = ""
        Dim Checkday As Integer = 0

        'create the mid strings then assemble them into the result
        For i = 0 To 11
            strT = Mid(passRegKey, i + 1, 1)
            Select Case i
                Case 2
                    ' Mid past the end returns "", which fails the Integer conversion. A key
                    ' shorter than 12 chars, or with a non-digit at 2, 4, 9 or 12, therefore
                    ' throws.
                    Checkday = CType(Mid(passRegKey, 2, 1), Integer) 'Get the Day no from the 2nd char 
                    If Checkday = "0" Then
                        strTemp(j) = "X"
                    Else
                        strTemp(j) = strChars(Checkday - 1)
                    End If
                    j = j + 1
                    strTemp(j) = strT
                    j = j + 1
                Case 3
                    strTemp(j) = strT
                    j = j + 1
                    Checkday = CType(Mid(passRegKey, 4, 1), Integer)
                    If Checkday = "0" Then
                        strTemp(j) = "P"
                    Else
                        strTemp(j) = strChars(Checkday - 1)
                    End If
                    j = j + 1
                Case 6
                    strTemp(j) = strT
                    j = j + 1
                    Checkday = CType(Mid(passRegKey, 9, 1), Integer)
                    If Checkday = "0" Then
                        strTemp(j) = "Z"
                    Else
                        strTemp(j) = strChars(Checkday - 1)
                    End If
                    j = j + 1
                Case 9
                    Checkday = CType(Mid(passRegKey, 12, 1), Integer)
                    If Checkday = "0" Then
                        strTemp(j) = "T"
                    Else
                        strTemp(j) = strChars(Checkday - 1)
                    End If
                    j = j + 1
                    strTemp(j) = strT
                    j = j + 1
                Case Else
                    strTemp(j) = strT
                    j = j + 1
            End Select
        Next

        strAns = glbProductCode   '5 chars 1-5
        ' Slots 16 to 18 are never filled and stay Nothing, so they add nothing.
        For i = 0 To 18
            If Not IsNothing(strTemp(i)) Then
                strAns = strAns & strTemp(i)
            End If
        Next
        Return strAns
    End Function

    Public Function Calculate_Registration_Access_Key(passRegKeyDisplayed As String) As String
        'Creates an access key code given a successful registration key (displayed format)
        'Used for checking whether the registration key has been tampered with. Not 
        'particularly secure but will stop most user cheating ?
        'The access key is also used to allow backup and restore when the program is uninstalled and then 
        'reinstalled. (in the future)

        'Registration key is only checked as to whether it is valid at program start up time (Registration Screen)
        'Gets chars 2 4 6 9 and 11 from the registration key, squares them and adjusts by product
        'Returns the result as a string 

        Dim strAns As String = ""
        Dim strWork As String = ""
        Dim deccalc As Decimal
        Dim strProductCode As String = ""

        deccalc = 0
        'Translate to regular (non-display) key  
        Dim i As Integer = 0
        'First strip out the Registration code out of the displayed code
        For i = 1 To 18
            ' Only the first 18 chars are scanned, and digits in the product code count too. For
            ' example, "S212B34D567I89B012" gives "2123456789012".
            If IsNumeric(Mid(passRegKeyDisplayed, i, 1)) Then
                strWork = strWork & Mid(passRegKeyDisplayed, i, 1)
            End If
        Next

        'Scan through it and take only the product code (which always used the first 5 chars)
        For i = 1 To 12
            ' Positions 2, 4, 6, 9 and 11 of the digit string are taken, and the example gives
            ' "13580".
            If i = 2 Or i = 4 Or i = 6 Or i = 9 Or i = 11 Then  'Read for the product code which is built in a specific order
                strAns = strAns & Mid(strWork, i, 1)
            End If
        Next

        ' If no digit sits at those positions, strAns is "" and this conversion throws.
        deccalc = CType(strAns, Decimal)

        'and square it
        deccalc = deccalc * deccalc

        ' Five digits square to at most about 10 billion, well inside Decimal. Only a picked
        ' number below 100 lands under 10000, since leading zeros drop: "00012" gives 144, raised
        ' to 10144.
        If deccalc < 10000 Then
            deccalc = deccalc + 10000
        End If

        ' The code is compared in upper case, and an unknown one gets no adjustment. For example,
        ' 13580 squared is 184416400, and subtracting 22 for "S2" returns "184416378".
        strProductCode = UCase(Mid(passRegKeyDisplayed, 1, 2))  'Get the first 2 chars then test for each product
        Select Case strProductCode
            Case "SB"
                deccalc = deccalc - 256
            Case "S2"
                deccalc = deccalc - 22
            Case "SS"
                deccalc = deccalc - 1024
            Case "SU"
                deccalc = deccalc - 1296 '6^4 Change from 104 in version 3.539
            Case "ST"
                deccalc = deccalc - 18
        End Select

        strAns = deccalc.ToString

        If IsNumeric(Right(strAns, 1)) Then
        Else
            strAns = Left(strAns, Len(strAns) - 1)
        End If

        Calculate_Registration_Access_Key = strAns
    End Function

    ''' <summary>
    ''' Expects the stored 12-digit key, not the displayed one. For example, "123456789012" gives
    ''' "78" &amp; "12" &amp; "34" = "781234".
    ''' </summary>
    Public Function Extract_Date_from_Reg_Key(passRegKey As String) As String
        'Extracts the date embededded in the Registration key and returns it in the form YYMMDD (6 digits)
        'STorage of KEYS = SSDDMMYYhhmmsshhmm  
        'Displayed key is SSMMYY-HH-mm-XX-ss-DD-d
        Return Mid(passRegKey, 7, 2) & Mid(passRegKey, 11, 2) & Mid(passRegKey, 3, 2)
    End Function

    ''' <summary>
    ''' Returns when the stored access key fits the displayed key, or when the key's date lies no
    ''' more than PassNoOfDays days back. Otherwise frmRegistration asks for the registration number:
    ''' a matching one is saved, and anything else ends the program.
    ''' </summary>
    Public Sub Check_Registration_Required(passRegKey As String, PassAccessCode As String, PassNoOfDays As Integer)
        Dim strDisplayKey As String = Convert_Registration_Key_For_Display(passRegKey)
        Dim strAccessKey As String

        If PassAccessCode <> "" AndAlso PassAccessCode = Calculate_Registration_Access_Key(strDisplayKey) Then Return

        Dim dteRegistered As Date = Date.ParseExact(Extract_Date_from_Reg_Key(passRegKey), "yyMMdd", Globalization.CultureInfo.InvariantCulture)
        If Today.Subtract(dteRegistered).Days <= PassNoOfDays Then Return

        Dim frmRego As New frmRegistration(strDisplayKey)
        strAccessKey = frmRego.ShowDialog()
        If strAccessKey = "" Or strAccessKey = "0" Then
            MsgBox("The trial period has ended. The program will now close.")
            End
        End If
        Save_Settings_Access_Key(strAccessKey)
    End Sub

    ''' <summary>
    ''' The result is the settings name for every Get and Save call, so renaming an entry leaves
    ''' keys stored under the old name unread. Unknown codes give "".
    ''' </summary>
    Public Function DecodeProductCode(PassProductCode As String) As String
        Select Case PassProductCode
            Case "SB"
                Return "SimpleBudget"
            Case "S2"
                Return "SimpleGame2"
            Case "SS"
                Return "SimpleScreens"
            Case "SU"
                Return "SimpleSupport"
            Case "ST"
                Return "SimpleTyping"
            Case Else
                Return ""
        End Select
    End Function


End Module
