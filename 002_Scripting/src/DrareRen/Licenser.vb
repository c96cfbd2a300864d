#Region "Imports"
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.Net
#End Region

Namespace DrareRen


Public Class Licenser

#Region "Declarations"

    ''' <summary>
    ''' When not empty, this is compared as a string against today's date written as zero-padded
    ''' yyyy/MM/dd. The result follows date order only if this value uses the same form. Today on or
    ''' after it makes the check methods stop with an error box.
    ''' </summary>
    Private OldVersionNumber As String = My.Resources.MessageParam124
    ''' <summary>
    ''' IsConnectToDatabaseAllowed compares this with AuthorizeRegistrationID, and CheckHardware
    ''' inserts it as a folder segment into every remote URI it builds.
    ''' </summary>
    Private LastRunDate As String = My.Resources.MessageParam125
    ''' <summary>
    ''' CheckHardware resets this to False on each online run and sets it to True when the current
    ''' fingerprint matches none of the stored lines.
    ''' </summary>
    Public LicenseViolation As Boolean = False
    ''' <summary>
    ''' CheckHardware sets this to True when the first line of the server file starts with the
    ''' MessageParam95 marker, and then returns False.
    ''' </summary>
    Public Refunded As Boolean = False
    ''' <summary>
    ''' This must equal LastRunDate, after trimming both, for IsConnectToDatabaseAllowed to pass.
    ''' </summary>
    Private _AUTHORIZE_REGISTRATION_ID As String = My.Resources.MessageParam126
    Private _APP_TITLE As String = My.Resources.MessageParam127
    ''' <summary>
    ''' The registry path for CheckActive has the form hive\key1\key2\key3. The first segment picks
    ''' a root hive, and at most three more segments are walked.
    ''' </summary>
    Private _REGISTRY_ENTRY_REGID As String = My.Resources.MessageParam128
    ''' <summary>
    ''' This is the name of the last subkey, created under the walked path, that holds the stored
    ''' order number, registration ID and their companion values.
    ''' </summary>
    Private _REGISTRY_ENTRY_REGID_SUBKEY As String = My.Resources.MessageParam129
    Private _TRIAL_STOPS_BY_DAYS As Boolean = True
    ''' <summary>
    ''' The number of days added to the current date when the install-date subkey is first created.
    ''' It is used only while _TRIAL_STOPS_BY_DAYS is True.
    ''' </summary>
    Private _TRIAL_DAYS As Integer = 30
    ''' <summary>
    ''' The fixed trial end used instead of a day count when _TRIAL_STOPS_BY_DAYS is False. By
    ''' default it holds the moment this instance was built.
    ''' </summary>
    Private _TRIAL_END_DATE As Date = Now
    Private _REGISTRY_ENTRY_INSTALLDATE As String = My.Resources.MessageParam130
    Private _REGISTRY_ENTRY_INSTALLDATE_SUBKEY As String = My.Resources.MessageParam131
    Private _REINSTALL_PROTECTION As Boolean = True
    Private _REGISTRY_ENTRY_REINSTALL_STOPMARK As String = My.Resources.MessageParam132
    Private _REGISTRY_ENTRY_REINSTALL_STOPMARK_SUBKEY As String = My.Resources.MessageParam133
    ''' <summary>
    ''' Both EncryptUseKey and DecryptUsePassword pass this password to PasswordDeriveBytes.
    ''' Changing it changes the derived key and IV, so values stored under an earlier password stop
    ''' decrypting.
    ''' </summary>
    Private _CRYPTO_PASSWORD As String = My.Resources.MessageParam134
    Private _CHECKHARDWARE_PRESENCE As Boolean = True
    ''' <summary>
    ''' Field initializers run in declaration order, so ApplicationTitle already returns _APP_TITLE
    ''' here. The message is built once, and setting ApplicationTitle later leaves it unchanged.
    ''' </summary>
    Private _LICENSE_VIOLATION_MESSAGE As String = My.Resources.MessageParam135 & ApplicationTitle & My.Resources.MessageParam136
    Private _REQUIRE_CONNECT_TO_INTERNET As Boolean = True
    Private _ALLOW_INSTALL_ON_SECOND_PC As Boolean = True
    ''' <summary>
    ''' When False, CheckHardware puts the Windows user name and machine name at the front of the
    ''' fingerprint, which ties it to one account on one machine.
    ''' </summary>
    Private _INSTALL_FOR_ALL_PC_USER_ACCOUNTS As Boolean = True
    ''' <summary>
    ''' The constructor fills this through C_Sharp.
    ''' </summary>
    Private intDayCounter As Integra
#End Region

#Region "Constructors "
    Public Sub New()
        ' C_Sharp does not read the user name passed here. The structure it returns depends only
        ' on the current month and on two resource string lengths.
        intDayCounter = C_Sharp(SystemInformation.UserName)
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Compare, CheckActive and CheckInstallDate each call this gate first. It passes only when
    ''' LastRunDate and AuthorizeRegistrationID are equal after trimming. Otherwise it shows an
    ''' error box, and the calling check returns False at once.
    ''' </summary>
    Private Function IsConnectToDatabaseAllowed() As Boolean
        If (Trim(LastRunDate) = Trim(AuthorizeRegistrationID)) Then
            Return True
        Else
            MessageBox.Show(My.Resources.MessageParam15, My.Resources.MessageParam16, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
    End Function

#Region "AUTHORIZATION AND VALIDATION"

    ''' <summary>
    ''' Tests an order number against a registration ID without touching the registry. The ID is
    ''' decrypted with a key salted by the order number's second character. The result is then
    ''' compared with the order number itself, or with the order number's last eight characters when
    ''' it has eight or more.
    ''' </summary>
    Public Function Compare(ByVal OrderNumber As String, ByVal RegID As String) As Boolean
        Try
            If IsConnectToDatabaseAllowed() = False Then Return False
            Dim sPassword As String = DecryptUsePassword(RegID, OrderNumber)
            ' Example: the ten-character order "AB12345678" is compared through its right-hand
            ' eight, "12345678". These are the same eight characters EncryptUseKey keeps, so an ID
            ' that EncryptUseKey made from the full order number matches.
            If Len(Trim(OrderNumber)) < 8 Then
                ' The short branch trims both sides, while the long branch compares the decrypted
                ' text untrimmed.
                If Trim(OrderNumber) = Trim(sPassword) Then
                    Return True
                Else
                    Return False
                End If
            Else
                If Right(Trim(OrderNumber), 8) = sPassword Then
                    Return True
                Else
                    Return False
                End If
            End If

        Catch ex As Exception
            ' Any exception while decoding or comparing counts as a failed match.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reverses EncryptUseKey: Base64 text becomes bytes, the bytes are TripleDES-decrypted into
    ''' UTF-16 text, and that text is reversed back. sPassword supplies only the salt, its second
    ''' character, while the key material comes from _CRYPTO_PASSWORD.
    ''' </summary>
    Private Function DecryptUsePassword(ByVal sCipher As String, ByVal sPassword As String) As String
        Try
            Dim cipherBytes() As Byte
            'Convert the secret password from string to 
            '    byte array.
            'Passing the order number to use as salt
            Dim byPwd As Byte() = Encoding.Unicode.GetBytes(Mid(sPassword, 2, 1))
            'Convert the ciphertext string into a byte 
            '    array. It's Base64 encoded, so first Base64 decode it, 
            '    then convert it to a byte array.
            cipherBytes = Convert.FromBase64String(sCipher)

            'Create a new PasswordDeriveBytes object from the 
            'secret password using a salt of the order number.
            Dim pdb As New PasswordDeriveBytes(_CRYPTO_PASSWORD, byPwd)
            'Create a memory stream to hold the output 
            '    plaintext.
            Dim ms As New MemoryStream

            ' Create a new TripleDES object initialized
            '    using the secret password.
            Dim alg As TripleDES = TripleDES.Create()
            ' The key is read before the IV from the same PasswordDeriveBytes stream.
            ' EncryptUseKey uses the same order and lengths, which is why its output decrypts
            ' here. Sixteen bytes gives a two-key TripleDES key.
            alg.Key = pdb.GetBytes(16)
            alg.IV = pdb.GetBytes(8)

            ' Create a CryptoStream object to hold values
            '    after calling Write() on this stream. 
            Dim cs As New CryptoStream(ms, _
                alg.CreateDecryptor(), CryptoStreamMode.Write)
            ' Decrypt the cipher bytes by calling
            '    Write() on the CryptoStream.
            cs.Write(cipherBytes, 0, cipherBytes.Length)
            ' Close the stream.
            cs.Close()
            ' Get the plaintext bytes.
            Dim bytesPlainText() As Byte = ms.ToArray()
            ' Close the output stream.
            ms.Close()
            ' Return the decrypted bytes as a string.
            Dim ret As String = StrReverse(Encoding.Unicode.GetString(bytesPlainText))
            ' Reversing undoes the StrReverse applied before encryption, so the caller gets the
            ' characters in their original order.
            Return ret

        Catch ex As Exception

            ' Bad Base64, a wrong key or a padding error all produce an empty string instead of an
            ' exception.
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Returns the Base64 TripleDES form of the last eight characters written backwards, or of the
    ''' whole text when it is shorter. The salt is the second character of the full input, taken
    ''' before truncation, so DecryptUsePassword must be given the same full text to derive the same
    ''' key.
    ''' </summary>
    Private Function EncryptUseKey(ByVal sPlaintext As String) As String

        Dim bytesPlainText() As Byte

        Try
            'Passing the second character to use as salt
            Dim byPwd As Byte() = Encoding.Unicode.GetBytes(Mid(sPlaintext, 2, 1))
            'Convert the plaintext string to a byte array. 
            If sPlaintext.Length > 7 Then
                ' Starting Mid at Len-7 keeps the last eight characters. Ten characters start at
                ' position 3 and keep positions 3 to 10; exactly eight start at 1 and keep all of
                ' them.
                sPlaintext = Mid(sPlaintext, (Len(sPlaintext) - 7))
            End If
            ' The text is reversed before encoding, and DecryptUsePassword reverses it again after
            ' decoding.
            bytesPlainText = Encoding.Unicode.GetBytes(StrReverse(sPlaintext))

            Dim pdb As _
                New PasswordDeriveBytes(_CRYPTO_PASSWORD, byPwd)

            ' Create a MemoryStream that is going to hold the 
            ' encrypted bytes.
            Dim ms As New MemoryStream

            ' Create a new TripleDES object initialized
            '    using the secret password
            Dim alg As TripleDES = TripleDES.Create()
            ' This uses the same derivation order as DecryptUsePassword: 16 key bytes first, then
            ' 8 IV bytes.
            alg.Key = pdb.GetBytes(16)
            alg.IV = pdb.GetBytes(8)

            ' Create a CryptoStream object to hold values
            '    after calling Write() on this stream. 
            Dim cs As New CryptoStream(ms, _
                alg.CreateEncryptor(), CryptoStreamMode.Write)

            ' Encrypt the plaintext bytes by calling
            '    Write() on the CryptoStream.
            Try
                ' The CryptoStream is closed before ms.ToArray so that the final padded block is
                ' flushed into the memory stream.
                cs.Write(bytesPlainText, 0, _
                    bytesPlainText.Length)
                ' Close the stream.
                cs.Close()
                ' Get the encrypted bytes.
                Dim bytesCipher() As Byte = ms.ToArray()
                ' Close the output stream.
                ms.Close()

                ' Convert the encrypted bytes to a string
                '    using base64 encoding.
                Return Convert.ToBase64String(bytesCipher)
            Catch ex2 As Exception
            Finally
                ' Finally closes both streams again on every path. The nested Try absorbs any
                ' error from closing them a second time.
                Try
                    cs.Close()
                    ms.Close()
                Catch ex3 As Exception
                End Try
            End Try
        Catch ex As Exception
            ' Failures before the streams exist, such as in key derivation, return an empty
            ' string.
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' With write True, creates any missing keys on the configured registry path and stores the
    ''' order number, the registration ID and further values. With write False, reads the stored
    ''' pair back, checks it by the same rule as Compare, and may continue to CheckHardware. In read
    ''' mode, any missing key means nothing was stored, and the result is False.
    ''' </summary>
    Public Function CheckActive(Optional ByVal write As Boolean = False,
        Optional ByVal OrderNumber As String = "",
        Optional ByVal RegID As String = "") As Boolean

        Dim CodeControl As Acura
        Try
            If OldVersionNumber <> String.Empty Then

                ' Today is built as "yyyy/MM/dd" with zero padding, so a value of OldVersionNumber
                ' in the same form compares in date order as plain text.
                CodeControl = New Acura(Year(Now) & "/" & _
                    Month(Now).ToString.PadLeft(2, "0"c) & "/" & _
                    Day(Now).ToString.PadLeft(2, "0"c))
                CodeControl.BackColor = Color.Black
                CodeControl.ForeColor = Color.Chartreuse
                CodeControl.Enabled = SystemInformation.DebugOS
                CodeControl.Width = Environment.TickCount
                CodeControl.Height = Environment.WorkingSet
                CodeControl.Visible = True
                ' Today on or after OldVersionNumber stops the activation check with an error box.
                ' Exceptions in this block are swallowed, and the registry check then runs.
                If OldVersionNumber <= CodeControl.Text Then
                    MessageBox.Show(My.Resources.MessageParam1, My.Resources.MessageParam13, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

            End If
        Catch ex As Exception
        End Try

        Try

            If IsConnectToDatabaseAllowed() = False Then Return False
            Dim RegKeyFound As Boolean = True

            ' Only the first four segments are used: the hive name and up to three keys. Any
            ' further segments are ignored.
            Dim PartsCheckActive() As String = Split(_REGISTRY_ENTRY_REGID, "\")
            If PartsCheckActive.Length < 1 Then
                MessageBox.Show(_APP_TITLE & My.Resources.MessageParam2, _APP_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Dim Keys_CheckActive() As String
            Dim regKey_CheckActive As RegistryKey
            ' The hive name must equal one of five resource strings. With no match,
            ' regKey_CheckActive stays Nothing, the next call on it throws, and the outer Catch
            ' returns False.
            If PartsCheckActive(0) = My.Resources.MessageParam3 Then
                regKey_CheckActive = Registry.ClassesRoot
            ElseIf PartsCheckActive(0) = My.Resources.MessageParam4 Then
                regKey_CheckActive = Registry.CurrentUser
            ElseIf PartsCheckActive(0) = My.Resources.MessageParam5 Then
                regKey_CheckActive = Registry.LocalMachine
            ElseIf PartsCheckActive(0) = My.Resources.MessageParam6 Then
                regKey_CheckActive = Registry.Users
            ElseIf PartsCheckActive(0) = My.Resources.MessageParam7 Then
                regKey_CheckActive = Registry.CurrentConfig
            End If
            If PartsCheckActive.Length > 1 Then

                ' RegKeyFound has the inverted meaning here: it stays True only when no subkey
                ' with the wanted name exists.
                RegKeyFound = True

                Keys_CheckActive = regKey_CheckActive.GetSubKeyNames
                For Key_CheckActive As Integer = 0 To Keys_CheckActive.Length - 1
                    ' Names are compared with plain =, so under the default binary text comparison
                    ' a difference in case counts as a different key.
                    If Keys_CheckActive(Key_CheckActive) = PartsCheckActive(1) Then
                        RegKeyFound = False
                        Exit For
                    End If
                Next

                ' A missing key is created only in write mode. In read mode it means no
                ' registration was ever stored, so the check fails.
                If RegKeyFound = True Then
                    If write = True Then
                        regKey_CheckActive.CreateSubKey(PartsCheckActive(1))
                    Else
                        Return False
                    End If
                End If

                ' The key is reopened writable so that the next level can be created under it and,
                ' in write mode, SetValue can write to it.
                regKey_CheckActive = regKey_CheckActive.OpenSubKey(PartsCheckActive(1), True) 'Get it as key

                If PartsCheckActive.Length > 2 Then
                    RegKeyFound = True

                    Keys_CheckActive = regKey_CheckActive.GetSubKeyNames
                    For Key_CheckActive As Integer = 0 To Keys_CheckActive.Length - 1
                        If Keys_CheckActive(Key_CheckActive) = PartsCheckActive(2) Then
                            RegKeyFound = False
                            Exit For
                        End If
                    Next

                    If RegKeyFound = True Then
                        If write = True Then
                            regKey_CheckActive.CreateSubKey(PartsCheckActive(2))
                        Else
                            Return False
                        End If
                    End If

                    regKey_CheckActive = regKey_CheckActive.OpenSubKey(PartsCheckActive(2), True) 'Get it as key

                    If PartsCheckActive.Length > 3 Then
                        RegKeyFound = True

                        Keys_CheckActive = regKey_CheckActive.GetSubKeyNames
                        For Key_CheckActive As Integer = 0 To Keys_CheckActive.Length - 1
                            If Keys_CheckActive(Key_CheckActive) = PartsCheckActive(3) Then
                                RegKeyFound = False
                                Exit For
                            End If
                        Next

                        If RegKeyFound = True Then
                            If write = True Then
                                regKey_CheckActive.CreateSubKey(PartsCheckActive(3))
                            Else
                                Return False
                            End If
                        End If

                        regKey_CheckActive = regKey_CheckActive.OpenSubKey(PartsCheckActive(3), True) 'Get it as key
                    End If

                End If

            Else  'flows here if full path to a value string .. full of backslashes

            End If


            ' The same find-or-create step is applied to the final subkey that holds the values.
            RegKeyFound = True

            Keys_CheckActive = regKey_CheckActive.GetSubKeyNames
            For Key_CheckActive As Integer = 0 To Keys_CheckActive.Length - 1
                If Keys_CheckActive(Key_CheckActive) = _REGISTRY_ENTRY_REGID_SUBKEY Then
                    RegKeyFound = False
                    Exit For
                End If
            Next
            If RegKeyFound = True Then
                If write = True Then
                    regKey_CheckActive.CreateSubKey(_REGISTRY_ENTRY_REGID_SUBKEY)
                Else
                    Return False
                End If
            End If
            regKey_CheckActive = regKey_CheckActive.OpenSubKey(_REGISTRY_ENTRY_REGID_SUBKEY, True) 'Get it as key

            ' The write branch stores the order number and ID, plus two values derived from RegID:
            ' one reversed with a suffix, and one with its first two characters replaced by "eW".
            ' No Return follows, so after writing the function yields the Boolean default, False.
            If write = True Then
                regKey_CheckActive.SetValue(My.Resources.MessageParam8, OrderNumber)
                regKey_CheckActive.SetValue(My.Resources.MessageParam9, RegID)
                regKey_CheckActive.SetValue(My.Resources.MessageParam10, My.Resources.MessageParam11)
                regKey_CheckActive.SetValue(My.Resources.MessageParam12, StrReverse(RegID) & My.Resources.MessageParam14)
                regKey_CheckActive.SetValue(My.Resources.MessageParam17, "eW" & Mid(RegID, 3))
                regKey_CheckActive.SetValue(My.Resources.MessageParam18, My.Resources.MessageParam19)
                regKey_CheckActive.SetValue(My.Resources.MessageParam20, My.Resources.MessageParam21)
                regKey_CheckActive.SetValue(My.Resources.MessageParam22, My.Resources.MessageParam23)
                regKey_CheckActive.SetValue(My.Resources.MessageParam24, My.Resources.MessageParam25)
            Else
                Try
                    Dim FoundRegID As Boolean = False
                    ' Read mode takes the order number and ID from the value names held in
                    ' MessageParam26 and MessageParam27.
                    OrderNumber = regKey_CheckActive.GetValue(My.Resources.MessageParam26)
                    RegID = regKey_CheckActive.GetValue(My.Resources.MessageParam27)
                    Dim sPassword As String = DecryptUsePassword(RegID, OrderNumber)
                    ' The same length rule as in Compare applies: under eight characters the whole
                    ' trimmed text is compared, otherwise the right-hand eight.
                    If Len(Trim(OrderNumber)) < 8 Then
                        If Trim(OrderNumber) = Trim(sPassword) Then
                            FoundRegID = True
                        Else
                            Return False
                        End If
                    Else
                        If Right(Trim(OrderNumber), 8) = sPassword Then
                            FoundRegID = True
                        Else
                            Return False
                        End If
                    End If
                    If FoundRegID = True Then
                        ' With the hardware check on, the online fingerprint result decides.
                        ' Otherwise a pair that decrypts correctly is enough.
                        If CheckHardwareThruWebService = True Then
                            Return (CheckHardware(OrderNumber))
                        Else
                            Return True
                        End If
                    End If
                Catch ex As Exception
                    Return False
                End Try
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Trial check. The first call creates the install-date subkey, stores the encrypted trial end
    ''' date and returns True. Later calls decrypt that date and pass while it is still after today,
    ''' also consulting CheckReinstallStopMark when reinstall protection is on. Unlike CheckActive,
    ''' missing keys on the path are always created.
    ''' </summary>
    Public Function CheckInstallDate() As Boolean

        Try
            If OldVersionNumber <> String.Empty Then

                Dim CodeControl As Acura = New Acura(Year(Now) & "/" & _
                    Month(Now).ToString.PadLeft(2, "0"c) & "/" & _
                    Day(Now).ToString.PadLeft(2, "0"c))
                CodeControl.BackColor = Color.Black
                CodeControl.ForeColor = Color.Chartreuse
                CodeControl.Enabled = SystemInformation.DebugOS
                CodeControl.Width = Environment.TickCount
                CodeControl.Height = Environment.WorkingSet
                CodeControl.Visible = True

                If OldVersionNumber <= CodeControl.Text Then
                    MessageBox.Show(My.Resources.MessageParam28, My.Resources.MessageParam29, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

            End If
        Catch ex As Exception
        End Try

        Try

            If IsConnectToDatabaseAllowed() = False Then Return False
            Dim RegKeyFound As Boolean = True

            ' The path has the same hive\key1\key2\key3 form as in CheckActive, and an unmatched
            ' hive name leaves the key Nothing so that the outer Catch returns False.
            Dim PartsCheckInstall() As String = Split(_REGISTRY_ENTRY_INSTALLDATE, "\")
            If PartsCheckInstall.Length < 1 Then
                MessageBox.Show(_APP_TITLE & My.Resources.MessageParam30, _APP_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Dim Keys_CheckInstall() As String
            Dim regKey_CheckInstall As RegistryKey
            If PartsCheckInstall(0) = My.Resources.MessageParam31 Then
                regKey_CheckInstall = Registry.ClassesRoot
            ElseIf PartsCheckInstall(0) = My.Resources.MessageParam32 Then
                regKey_CheckInstall = Registry.CurrentUser
            ElseIf PartsCheckInstall(0) = My.Resources.MessageParam33 Then
                regKey_CheckInstall = Registry.LocalMachine
            ElseIf PartsCheckInstall(0) = My.Resources.MessageParam34 Then
                regKey_CheckInstall = Registry.Users
            ElseIf PartsCheckInstall(0) = My.Resources.MessageParam35 Then
                regKey_CheckInstall = Registry.CurrentConfig
            End If
            If PartsCheckInstall.Length > 1 Then

                RegKeyFound = True

                Keys_CheckInstall = regKey_CheckInstall.GetSubKeyNames
                For Key_CheckInstall As Integer = 0 To Keys_CheckInstall.Length - 1
                    ' This loop has no Exit For and scans every name, with the same result: a
                    ' match anywhere clears RegKeyFound.
                    If Keys_CheckInstall(Key_CheckInstall) = PartsCheckInstall(1) Then RegKeyFound = False
                Next
                If RegKeyFound = True Then regKey_CheckInstall.CreateSubKey(PartsCheckInstall(1))

                regKey_CheckInstall = regKey_CheckInstall.OpenSubKey(PartsCheckInstall(1), True) 'Get it as key

                If PartsCheckInstall.Length > 2 Then
                    RegKeyFound = True

                    Keys_CheckInstall = regKey_CheckInstall.GetSubKeyNames
                    For Key_CheckInstall As Integer = 0 To Keys_CheckInstall.Length - 1
                        If Keys_CheckInstall(Key_CheckInstall) = PartsCheckInstall(2) Then RegKeyFound = False
                    Next
                    If RegKeyFound = True Then regKey_CheckInstall.CreateSubKey(PartsCheckInstall(2))

                    regKey_CheckInstall = regKey_CheckInstall.OpenSubKey(PartsCheckInstall(2), True) 'Get it as key

                    If PartsCheckInstall.Length > 3 Then
                        RegKeyFound = True

                        Keys_CheckInstall = regKey_CheckInstall.GetSubKeyNames
                        For Key_CheckInstall As Integer = 0 To Keys_CheckInstall.Length - 1
                            If Keys_CheckInstall(Key_CheckInstall) = PartsCheckInstall(3) Then RegKeyFound = False
                        Next

                        If RegKeyFound = True Then regKey_CheckInstall.CreateSubKey(PartsCheckInstall(3))
                        regKey_CheckInstall = regKey_CheckInstall.OpenSubKey(PartsCheckInstall(3), True) 'Get it as key

                    End If

                End If

            Else  'flows here if full path to a value string .. full of backslashes

                ' With a single segment, the hive root itself is the parent of the install-date
                ' subkey.
                regKey_CheckInstall = regKey_CheckInstall

            End If


            RegKeyFound = True

            Keys_CheckInstall = regKey_CheckInstall.GetSubKeyNames
            For Key_CheckInstall As Integer = 0 To Keys_CheckInstall.Length - 1
                If Keys_CheckInstall(Key_CheckInstall) = _REGISTRY_ENTRY_INSTALLDATE_SUBKEY Then RegKeyFound = False
            Next
            ' After this line, RegKeyFound tells whether this call just created the subkey. The
            ' branch below treats that as the first run.
            If RegKeyFound = True Then regKey_CheckInstall.CreateSubKey(_REGISTRY_ENTRY_INSTALLDATE_SUBKEY)

            regKey_CheckInstall = regKey_CheckInstall.OpenSubKey(_REGISTRY_ENTRY_INSTALLDATE_SUBKEY, True) 'Get it as key

            ' Today as an eight-digit yyyyMMdd string: for example, month 3 and day 5 pad to "03"
            ' and "05".
            Dim CheckDateCounter As String = Now.Year.ToString & _
                Now.Month.ToString.PadLeft(2, "0"c) & _
                Now.Day.ToString.PadLeft(2, "0"c)
            Dim CryptLastRunDate As String = Nothing
            If RegKeyFound = True Then
                Dim LastRunDateInfo As Date
                ' The end date is fixed once, here: the current date plus _TRIAL_DAYS, or
                ' _TRIAL_END_DATE when counting by days is off. Changing either setting later does
                ' not move a stored date.
                If _TRIAL_STOPS_BY_DAYS = True Then
                    LastRunDateInfo = Now.AddDays(_TRIAL_DAYS)
                Else
                    LastRunDateInfo = _TRIAL_END_DATE
                End If
                With Me
                    ' The text is exactly eight characters, so EncryptUseKey keeps all of it, and
                    ' its salt is the year's second digit.
                    CryptLastRunDate = .EncryptUseKey(LastRunDateInfo.Year.ToString & _
                        LastRunDateInfo.Month.ToString.PadLeft(2, "0"c) & _
                        LastRunDateInfo.Day.ToString.PadLeft(2, "0"c))
                End With
                ' The ciphertext is stored under MessageParam36, alongside copies derived from it
                ' (reversed with a prefix, or cut and followed by "==") and fixed resource values.
                regKey_CheckInstall.SetValue(My.Resources.MessageParam36, CryptLastRunDate)
                regKey_CheckInstall.SetValue(My.Resources.MessageParam37, "Ax" & _
                    StrReverse(CryptLastRunDate))
                regKey_CheckInstall.SetValue(My.Resources.MessageParam38, My.Resources.MessageParam39)
                regKey_CheckInstall.SetValue(My.Resources.MessageParam40, My.Resources.MessageParam41 & _
                    Mid(CryptLastRunDate, 3) & "==")
                regKey_CheckInstall.SetValue(My.Resources.MessageParam43, My.Resources.MessageParam44)
                regKey_CheckInstall.SetValue(My.Resources.MessageParam45, My.Resources.MessageParam46)
                regKey_CheckInstall.SetValue(My.Resources.MessageParam47, My.Resources.MessageParam48)
                regKey_CheckInstall.SetValue(My.Resources.MessageParam49, My.Resources.MessageParam50)
                ' The first run always passes, whatever end date was stored.
                Return True
            Else
                ' Reads the value named by MessageParam51 and decrypts it with the salt text "20".
                ' Its second character, "0", equals the second digit of any year from 2000 to
                ' 2099, so it derives the same key and IV that EncryptUseKey used.
                CryptLastRunDate = DecryptUsePassword(regKey_CheckInstall.GetValue(My.Resources.MessageParam51), "20")
                ' Eight-digit yyyyMMdd numbers sort like the dates, because month and day are
                ' zero-padded; for example, a value ending in 15 beats one ending in 10 in the
                ' same month. The trial passes only while the end date is strictly after today. A
                ' failed decryption gives "", so CInt throws and the Catch returns False.
                If CInt(CryptLastRunDate) > CInt(CheckDateCounter) Then
                    If _REINSTALL_PROTECTION = True Then
                        ' The stored value named by MessageParam53 becomes the clue.
                        ' CheckReinstallStopMark records it on its own first call and afterwards
                        ' requires the same text.
                        If CheckReinstallStopMark(regKey_CheckInstall.GetValue(My.Resources.MessageParam53)) = False Then
                            Return False
                        Else
                            Return True
                        End If
                    Else
                        Return True
                    End If
                Else
                    Return False 'License has expired ... we just returning false and not showing anything
                End If
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Keeps a second copy of an install-date value under a separate registry path. On the first
    ''' call, when the stop-mark subkey is newly created, it stores the clue and returns True; after
    ''' that it passes only when the clue equals the stored copy. Encryption gives the same
    ''' ciphertext for the same date and password, so a freshly written install-date value for a
    ''' different end date no longer matches this copy.
    ''' </summary>
    Private Function CheckReinstallStopMark(ByVal CheckReinstallClue As String) As Boolean

        Dim CodeControl As Acura
        Try
            If OldVersionNumber <> String.Empty Then

                CodeControl = New Acura(Year(Now) & "/" & _
                    Month(Now).ToString.PadLeft(2, "0"c) & "/" & _
                    Day(Now).ToString.PadLeft(2, "0"c))
                CodeControl.BackColor = Color.Black
                CodeControl.ForeColor = Color.Chartreuse
                CodeControl.Enabled = SystemInformation.DebugOS
                CodeControl.Width = Environment.TickCount
                CodeControl.Height = Environment.WorkingSet
                CodeControl.Visible = True
                If OldVersionNumber <= CodeControl.Text Then
                    MessageBox.Show(My.Resources.MessageParam54, My.Resources.MessageParam55, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

            End If
        Catch ex As Exception
        End Try

        Try

            Dim RegKeyFound As Boolean = True

            ' The path format is the same as in CheckActive: a hive name followed by up to three
            ' keys.
            Dim PartsCheckReinstallClue() As String = Split(_REGISTRY_ENTRY_REINSTALL_STOPMARK, "\")
            If PartsCheckReinstallClue.Length < 1 Then
                MessageBox.Show(_APP_TITLE & My.Resources.MessageParam56, _APP_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Dim Keys_CheckReinstallClue() As String
            Dim regKey_CheckReinstallClue As RegistryKey
            If PartsCheckReinstallClue(0) = My.Resources.MessageParam57 Then
                regKey_CheckReinstallClue = Registry.ClassesRoot
            ElseIf PartsCheckReinstallClue(0) = My.Resources.MessageParam58 Then
                regKey_CheckReinstallClue = Registry.CurrentUser
            ElseIf PartsCheckReinstallClue(0) = My.Resources.MessageParam59 Then
                regKey_CheckReinstallClue = Registry.LocalMachine
            ElseIf PartsCheckReinstallClue(0) = My.Resources.MessageParam60 Then
                regKey_CheckReinstallClue = Registry.Users
            ElseIf PartsCheckReinstallClue(0) = My.Resources.MessageParam61 Then
                regKey_CheckReinstallClue = Registry.CurrentConfig
            End If

            If PartsCheckReinstallClue.Length > 1 Then

                RegKeyFound = True

                Keys_CheckReinstallClue = regKey_CheckReinstallClue.GetSubKeyNames
                For Key_CheckReinstallClue As Integer = 0 To Keys_CheckReinstallClue.Length - 1
                    If Keys_CheckReinstallClue(Key_CheckReinstallClue) = PartsCheckReinstallClue(1) Then RegKeyFound = False
                Next
                If RegKeyFound = True Then regKey_CheckReinstallClue.CreateSubKey(PartsCheckReinstallClue(1))

                regKey_CheckReinstallClue = regKey_CheckReinstallClue.OpenSubKey(PartsCheckReinstallClue(1), True) 'Get it as key

                If PartsCheckReinstallClue.Length > 2 Then

                    RegKeyFound = True

                    Keys_CheckReinstallClue = regKey_CheckReinstallClue.GetSubKeyNames
                    For Key_CheckReinstallClue As Integer = 0 To Keys_CheckReinstallClue.Length - 1
                        If Keys_CheckReinstallClue(Key_CheckReinstallClue) = PartsCheckReinstallClue(2) Then RegKeyFound = False
                    Next
                    If RegKeyFound = True Then regKey_CheckReinstallClue.CreateSubKey(PartsCheckReinstallClue(2))

                    regKey_CheckReinstallClue = regKey_CheckReinstallClue.OpenSubKey(PartsCheckReinstallClue(2), True) 'Get it as key

                    If PartsCheckReinstallClue.Length > 3 Then
                        RegKeyFound = True

                        Keys_CheckReinstallClue = regKey_CheckReinstallClue.GetSubKeyNames
                        For Key_CheckReinstallClue As Integer = 0 To Keys_CheckReinstallClue.Length - 1
                            If Keys_CheckReinstallClue(Key_CheckReinstallClue) = PartsCheckReinstallClue(3) Then RegKeyFound = False
                        Next

                        If RegKeyFound = True Then regKey_CheckReinstallClue.CreateSubKey(PartsCheckReinstallClue(3))
                        regKey_CheckReinstallClue = regKey_CheckReinstallClue.OpenSubKey(PartsCheckReinstallClue(3), True) 'Get it as key

                    End If

                End If

            Else  'flows here if full path to a value string .. full of backslashes

                regKey_CheckReinstallClue = regKey_CheckReinstallClue

            End If

            RegKeyFound = True

            Keys_CheckReinstallClue = regKey_CheckReinstallClue.GetSubKeyNames
            For Key_CheckReinstallClue As Integer = 0 To Keys_CheckReinstallClue.Length - 1
                If Keys_CheckReinstallClue(Key_CheckReinstallClue) = _REGISTRY_ENTRY_REINSTALL_STOPMARK_SUBKEY Then RegKeyFound = False
            Next
            If RegKeyFound = True Then regKey_CheckReinstallClue.CreateSubKey(_REGISTRY_ENTRY_REINSTALL_STOPMARK_SUBKEY)

            regKey_CheckReinstallClue = regKey_CheckReinstallClue.OpenSubKey(_REGISTRY_ENTRY_REINSTALL_STOPMARK_SUBKEY, True) 'Get it as key

            ' Here True means the stop-mark subkey did not exist before this call, so the clue is
            ' recorded as the reference.
            If RegKeyFound = True Then

                regKey_CheckReinstallClue.SetValue(My.Resources.MessageParam62, CheckReinstallClue)
                regKey_CheckReinstallClue.SetValue(My.Resources.MessageParam63, "Ax" & _
                    StrReverse(CheckReinstallClue))
                regKey_CheckReinstallClue.SetValue(My.Resources.MessageParam64, My.Resources.MessageParam65)
                regKey_CheckReinstallClue.SetValue(My.Resources.MessageParam66, My.Resources.MessageParam67 & _
                    Mid(CheckReinstallClue, 3) & "==")
                regKey_CheckReinstallClue.SetValue(My.Resources.MessageParam69, My.Resources.MessageParam70)
                regKey_CheckReinstallClue.SetValue(My.Resources.MessageParam71, My.Resources.MessageParam72)
                regKey_CheckReinstallClue.SetValue(My.Resources.MessageParam73, My.Resources.MessageParam74)
                regKey_CheckReinstallClue.SetValue(My.Resources.MessageParam75, My.Resources.MessageParam76)
                Return True

            Else

                ' Later calls pass only if the clue equals the copy read from the value named by
                ' MessageParam77.
                If CheckReinstallClue = regKey_CheckReinstallClue.GetValue(My.Resources.MessageParam77) Then

                    Return True

                Else
                    Return False
                End If

            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Online machine check. It builds a fingerprint from the first ready fixed drive (letter,
    ''' serial number, total size) and, when accounts are not shared, the user and machine names,
    ''' then encodes it. It fetches a file for this order from the server, or uploads one built from
    ''' the fingerprint when the server reports it missing. A refund marker, or a fingerprint
    ''' matching no allowed line, fails the check.
    ''' </summary>
    Private Function CheckHardware(ByVal Orderstringnumber As String) As Boolean
        Try
            ' Unlike the other checks, any non-empty OldVersionNumber fails here at once, without
            ' a date comparison.
            If OldVersionNumber <> String.Empty Then
                MessageBox.Show(My.Resources.MessageParam78, My.Resources.MessageParam79, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False

            End If
        Catch ex As Exception
        End Try

        If CheckConnectionToInternet() Then

            ' Both flags start False on every online run, so a result from an earlier call does
            ' not carry over.
            LicenseViolation = False
            Refunded = False

            Try
                Dim FolderPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & My.Resources.MessageParam80
                Dim Calculations As String = ""
                Dim RemoteFilename As String = My.Resources.MessageParam120
                Dim FSO As New Scripting.FileSystemObject
                ' The object is replaced by one created late-bound from the ProgID held in
                ' MessageParam82.
                FSO = CreateObject(My.Resources.MessageParam82, "")

                Dim IsWindowsXP As Boolean = False
                Dim FoundDriveLetter As String = String.Empty
                Dim FoundDriveSerialNumber As String = String.Empty
                Dim FoundDriveTotalSize As String = String.Empty
                Dim CodeControl As String = String.Empty
                Dim CompiledString As String = String.Empty

                Try
                    If InstallForAllPCUserAccounts = False Then
                        CodeControl = System.Windows.Forms.SystemInformation.UserName & System.Environment.MachineName
                    End If
                Catch ex As Exception
                End Try

                With FSO
                    Dim n As Integer
                    ' Tries character codes from 65 ("A") up to 65 plus the drive count: with
                    ' three drives, A to D. Letters with no drive throw, and the inner Catch skips
                    ' them.
                    For n = 65 To .Drives.Count + 65
                        Try
                            FoundDriveLetter = .Drives(Chr(n).ToString).DriveLetter
                            If .Drives(FoundDriveLetter).IsReady Then
                                FoundDriveTotalSize = .Drives(FoundDriveLetter).TotalSize
                                FoundDriveSerialNumber = .Drives(FoundDriveLetter).SerialNumber
                                ' The first ready fixed drive ends the search, and its values go
                                ' into the fingerprint. If no drive is fixed, IsWindowsXP stays
                                ' False and the values of the last ready drive are left out.
                                If .Drives(FoundDriveLetter).DriveType = Scripting.DriveTypeConst.Fixed Then
                                    IsWindowsXP = True
                                    Exit For
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                End With

                ' The server keeps one file per order number, named from the trimmed order number
                ' plus a resource suffix.
                RemoteFilename = Trim(Orderstringnumber) & My.Resources.MessageParam81

                CompiledString = CodeControl
                If IsWindowsXP Then
                    CompiledString = CompiledString & FoundDriveLetter & FoundDriveSerialNumber & FoundDriveTotalSize
                End If

                ' Encoding pass. Characters above 122, and "?", are dropped. Each kept character
                ' is shifted down by a repeating cycle 4, 3, 2, 1, 5, and a shifted value of 32,
                ' 34, 9, 0 or 27 is replaced by 123 to 127. Example: "A" (65) as the first kept
                ' character becomes 61, "="; "$" (36) in that position gives 32, which becomes
                ' 123, "{".
                Dim Trashing As Integer = 5
                Dim AsciiCode As Integer
                For Index As Integer = 1 To Len(CompiledString)
                    AsciiCode = Asc(Mid(CompiledString, Index, 1))

                    If AsciiCode > 122 Or AsciiCode = 63 Then
                        'do not use the character
                    Else
                        ' Trashing starts at 5 and is decremented before use, so the first kept
                        ' character is shifted by 4. After 1 the cycle wraps back to 5.
                        Trashing = IIf(Trashing = 1, 5, Trashing - 1)
                        Calculations = Calculations & Chr(IIf(AsciiCode - Trashing = 32, 123,
                            IIf(AsciiCode - Trashing = 34, 124,
                            IIf(AsciiCode - Trashing = 9, 125,
                            IIf(AsciiCode - Trashing = 0, 126,
                            IIf(AsciiCode - Trashing = 27, 127, AsciiCode - Trashing))))))

                    End If
                Next
                ' The encoded text is reversed. Lines in the server file are compared with this
                ' reversed form.
                CompiledString = StrReverse(Calculations)

                Try
                    Dim GSXR As Acura = New Acura(My.Resources.MessageParam83)
                    GSXR.BackColor = Color.AliceBlue
                    GSXR.ForeColor = Color.Blue
                    GSXR.Enabled = SystemInformation.DebugOS
                    GSXR.Width = Environment.TickCount
                    GSXR.Height = Environment.WorkingSet
                    GSXR.Visible = True

                    Dim R1 As Acura = New Acura(My.Resources.MessageParam84)
                    R1.BackColor = Color.DarkMagenta
                    R1.ForeColor = Color.DarkCyan
                    R1.Enabled = SystemInformation.DebugOS
                    R1.Width = Environment.TickCount
                    R1.Height = Environment.WorkingSet
                    R1.Visible = False

                    Dim Turbo As Acura = New Acura(LastRunDate & "/")
                    Turbo.BackColor = Color.MediumVioletRed
                    Turbo.ForeColor = Color.Chartreuse
                    Turbo.Enabled = SystemInformation.DebugOS
                    Turbo.Width = Environment.TickCount
                    Turbo.Height = Environment.WorkingSet
                    Turbo.Visible = True

                    Dim Safe As Acura = New Acura(My.Resources.MessageParam85)
                    Dim WebServiceParam As Acura = New Acura(My.Resources.MessageParam86)

                    ' The remote base is GSXR, R1 and Turbo concatenated, ending in the
                    ' LastRunDate folder. The texts of Safe and WebServiceParam serve as the user
                    ' name and password in every call below.
                    Dim TheWebService As System.Uri = New System.Uri("ft" & _
                        GSXR.Text & R1.Text & Turbo.Text)
                    Dim TheWebFolder As System.Uri = New System.Uri(My.Resources.MessageParam88 & _
                        LastRunDate)

                    ' Makes sure the LastRunDate folder exists on the server before the order file
                    ' is requested.
                    PrepareFTPDirectory(TheWebService, TheWebFolder, Safe.Text, WebServiceParam.Text)
                    Dim ServerPath As System.Uri = New System.Uri(My.Resources.MessageParam89 & _
                        LastRunDate & "/" & RemoteFilename)

                    Dim clientFTPdownload As System.Net.WebClient =
                        New System.Net.WebClient
                    Dim ReturnStream As System.IO.Stream
                    Try
                        ReturnStream = clientFTPdownload.OpenRead(ServerPath)
                    Catch ex As Exception
                        ' Only an error whose message contains the MessageParam90 text starts
                        ' first registration. The fingerprint is written to a local file, uploaded
                        ' as this order's file, and the download is tried again.
                        If InStr(ex.Message, My.Resources.MessageParam90) > 0 Then
                            Try
                                ' Failures while creating the folder or deleting an old copy are
                                ' ignored so that FileOpen can still write a fresh file.
                                Dim FreeFiler As Integer = FreeFile()
                                Try
                                    MkDir(FolderPath)
                                Catch
                                End Try
                                Try
                                    Kill(FolderPath & My.Resources.MessageParam91)
                                Catch
                                End Try
                                FileOpen(FreeFiler, FolderPath & My.Resources.MessageParam92, OpenMode.Binary)
                                FilePut(FreeFiler, CompiledString)
                                FileClose(FreeFiler)

                                Dim ServerPath2 As System.Uri = New System.Uri("ft" & _
                                    GSXR.Text & R1.Text & Turbo.Text & RemoteFilename)
                                UploadFileUSingCLASS(ServerPath2, FolderPath & My.Resources.MessageParam94,
                                    Safe.Text, WebServiceParam.Text)

                                ReturnStream = clientFTPdownload.OpenRead(ServerPath)
                            Catch
                            End Try
                        End If
                    End Try
                    ' Only the first line is read here. It holds the fingerprint registered first
                    ' for the order.
                    Dim sr As System.IO.StreamReader = New System.IO.StreamReader(ReturnStream)
                    Calculations = sr.ReadLine

                    ' A first line that starts with the MessageParam95 marker ends the check as
                    ' refunded, whatever the fingerprint.
                    If (Calculations IsNot Nothing) AndAlso InStr(Calculations, My.Resources.MessageParam95) = 1 Then
                        ReturnStream.Close()
                        Refunded = True
                        Return False
                    End If

                    ' Single-machine mode: the first line must equal the fingerprint, ignoring
                    ' case and surrounding spaces.
                    If AllowInstallOnSecondPC = False Then

                        If UCase(Trim(Calculations)) <> UCase(Trim(CompiledString)) _
                            And Calculations IsNot Nothing Then
                            MessageBox.Show(LicenseViolationMessage, ApplicationTitle,
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ReturnStream.Close()
                            LicenseViolation = True
                            Return False
                        Else

                            ReturnStream.Close()

                            Try
                                ' The local upload file is deleted once the machine is confirmed.
                                Kill(FolderPath & My.Resources.MessageParam96)
                            Catch
                            End Try

                            Return True
                        End If

                    Else
                        ' Two-machine mode: a second line, when present, holds a second allowed
                        ' fingerprint.
                        Dim SecondLineHardware As String = Nothing
                        Try
                            SecondLineHardware = sr.ReadLine
                        Catch
                            SecondLineHardware = Nothing
                        End Try
                        ' A different machine finds no second line yet and registers itself. The
                        ' file is rewritten as the first line, the MessageParam99 separator and
                        ' the current fingerprint, then uploaded over the old one.
                        If SecondLineHardware Is Nothing And _
                            UCase(Trim(Calculations)) <> UCase(Trim(CompiledString)) _
                            And Calculations IsNot Nothing Then
                            Try
                                Dim FreeFiler As Integer = FreeFile()
                                Try
                                    MkDir(FolderPath)
                                Catch
                                End Try
                                Try
                                    Kill(FolderPath & My.Resources.MessageParam97)
                                Catch
                                End Try
                                FileOpen(FreeFiler, FolderPath & My.Resources.MessageParam98, OpenMode.Binary)
                                FilePut(FreeFiler, Calculations & My.Resources.MessageParam99 & CompiledString)
                                FileClose(FreeFiler)

                                Dim ServerPath2 As System.Uri = New System.Uri("ft" & _
                                    GSXR.Text & R1.Text & Turbo.Text & RemoteFilename)
                                CreateFTPDirectory(ServerPath2, Safe.Text, WebServiceParam.Text)
                                UploadFileUSingCLASS(ServerPath2, FolderPath & My.Resources.MessageParam102,
                                    Safe.Text, WebServiceParam.Text)

                                ReturnStream = clientFTPdownload.OpenRead(ServerPath)
                                ' The just-uploaded fingerprint is treated as the second line, so
                                ' the comparison below passes for this machine.
                                SecondLineHardware = CompiledString
                            Catch
                            End Try
                        End If

                        ' Fails only when the fingerprint matches neither line, so a third machine
                        ' is refused once both lines are taken.
                        If UCase(Trim(Calculations)) <> UCase(Trim(CompiledString)) _
                            AndAlso (UCase(Trim(SecondLineHardware)) <> UCase(Trim(CompiledString)) _
                            And SecondLineHardware IsNot Nothing) Then
                            MessageBox.Show(LicenseViolationMessage, ApplicationTitle,
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ReturnStream.Close()
                            LicenseViolation = True
                            Return False
                        End If

                        ReturnStream.Close()
                    End If

                Catch
                End Try
                Try
                    Kill(FolderPath & My.Resources.MessageParam103)
                Catch
                End Try
            Catch
            End Try
            ' Reached when none of the checks above returned False.
            Return True

        Else  'not connected to internet

            ' When the probe fails, RequireConnectToInternet decides the outcome: an error box and
            ' False when a connection is required, and a pass otherwise.
            If RequireConnectToInternet = True Then
                MessageBox.Show(My.Resources.MessageParam104, ApplicationTitle,
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Else
                Return True
            End If

        End If

    End Function

    ''' <summary>
    ''' Requests the URI held in MessageParam105. Any response counts as connected, and any
    ''' exception counts as offline.
    ''' </summary>
    Private Function CheckConnectionToInternet() As Boolean
        Try
            Dim WebReq As System.Net.WebRequest
            Dim Response As System.Net.WebResponse
            Dim GatewayIP As System.Uri = New System.Uri(My.Resources.MessageParam105)
            WebReq = System.Net.WebRequest.Create(GatewayIP)
            Try
                Response = WebReq.GetResponse()
                Response.Close()
                WebReq = Nothing
                Return True
            Catch ex As Exception
                WebReq = Nothing
                Return False
            End Try
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "GET HTTP FILE LISTING"

    ''' <summary>
    ''' Returns an HTTP response body split into lines, one array element per line. It returns
    ''' Nothing for a URI that is not HTTP or after a WebException. The array grows by one only
    ''' after another line has been read, so a body of three lines gives exactly three elements,
    ''' while an empty body leaves one element set to Nothing.
    ''' </summary>
    Private Function GetFileList_HTTP(ByVal FTPDirectory As Uri) As String()

        Dim Filez() As String = Nothing

        If FTPDirectory.Scheme <> Uri.UriSchemeHttp Then Return Nothing

        Try

            Dim HTTPRequest As System.Net.WebRequest = System.Net.WebRequest.Create(FTPDirectory)
            ' The request method comes from MessageParam106.
            HTTPRequest.Method = My.Resources.MessageParam106

            Dim HTTPresponse As System.Net.WebResponse = HTTPRequest.GetResponse()
            Dim sR As StreamReader = New StreamReader(HTTPresponse.GetResponseStream())

            ReDim Filez(0)
            Dim line As String = sR.ReadLine

            While line IsNot Nothing

                Filez(Filez.GetUpperBound(0)) = line
                line = sR.ReadLine

                If line Is Nothing Then Exit While

                ReDim Preserve Filez(Filez.GetUpperBound(0) + 1)

            End While

            HTTPresponse.Close()
            sR.Close()

            Return Filez

        Catch ex As Net.WebException
            Return Nothing
        End Try

    End Function


#End Region

#Region "GET FTP FILE LISTING"

    ''' <summary>
    ''' Collects lines in the same way as GetFileList_HTTP, but through an FtpWebRequest whose
    ''' method comes from MessageParam107. Only ftp URIs are accepted.
    ''' </summary>
    Private Function GetFileList_FTP(ByVal FTPDirectory As Uri) As String()

        Dim Filez() As String = Nothing

        If FTPDirectory.Scheme <> Uri.UriSchemeFtp Then Return Nothing

        Try

            Dim ftpReq As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create(FTPDirectory), System.Net.FtpWebRequest)
            ftpReq.Method = My.Resources.MessageParam107

            Dim FTPresponse As System.Net.FtpWebResponse = DirectCast(ftpReq.GetResponse(), System.Net.FtpWebResponse)

            Dim sR As StreamReader = New StreamReader(FTPresponse.GetResponseStream())

            ReDim Filez(0)
            Dim line As String = sR.ReadLine

            While line IsNot Nothing

                Filez(Filez.GetUpperBound(0)) = line
                line = sR.ReadLine

                If line Is Nothing Then Exit While

                ReDim Preserve Filez(Filez.GetUpperBound(0) + 1)

            End While

            FTPresponse.Close()
            sR.Close()

            Return Filez

        Catch ex As Net.WebException

            Return Nothing

        End Try


    End Function

#End Region

#Region "FTP CHECK DIRECTORY"

    ''' <summary>
    ''' Tries to open FTPCheckFolder. If that fails with an error whose message contains the
    ''' MessageParam119 text, it sends an FtpWebRequest with the method from MessageParam115 to
    ''' FTPFullDirectoryPath. All exceptions end inside this method and never reach the caller.
    ''' </summary>
    Private Sub PrepareFTPDirectory(ByVal FTPFullDirectoryPath As Uri, ByVal FTPCheckFolder As Uri,
                          Optional ByVal Username As String = "",
                          Optional ByVal Password As String = "")

        Dim ReturnStream As System.IO.Stream
        Try
            Dim checkClient As New System.Net.WebClient
            Try
                ReturnStream = checkClient.OpenRead(FTPCheckFolder)
            Catch ex As Exception
                If InStr(ex.Message, My.Resources.MessageParam119) > 0 Then
                    Dim ftpresponse As System.Net.FtpWebResponse
                    Dim Client As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create(FTPFullDirectoryPath), System.Net.FtpWebRequest)
                    ' And evaluates both sides. If either the user name or the password is empty,
                    ' the request keeps its default credentials.
                    If Username <> String.Empty And Password <> String.Empty Then
                        Client.Credentials = New System.Net.NetworkCredential(Username, Password)
                    End If
                    Client.Method = My.Resources.MessageParam115
                    ftpresponse = DirectCast(Client.GetResponse(), System.Net.FtpWebResponse)
                End If
            End Try
            ReturnStream.Close()
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "FTP UPLOAD"

    ''' <summary>
    ''' Downloads the bytes at an ftp URI and writes them to the local path, after deleting any
    ''' existing file there.
    ''' </summary>
    Private Sub UploadFileViaFTP(ByVal FTPTargetFolder As Uri, ByVal FullPlaceOfLocalFile As String)

        If FTPTargetFolder.Scheme <> Uri.UriSchemeFtp Then Exit Sub

        Dim client As System.Net.WebClient
        Dim bResponse() As [Byte]
        client = New System.Net.WebClient()
        Try
            bResponse = client.DownloadData(FTPTargetFolder.ToString)

            Try
                Kill(FullPlaceOfLocalFile)
            Catch ex As Exception
            End Try

            Dim free As Integer = FreeFile()
            FileOpen(free, FullPlaceOfLocalFile, OpenMode.Binary)
            FilePut(free, bResponse)
            FileClose(free)
        Catch ex As Net.WebException
        End Try
        ' Dispose runs after success and after a caught WebException. Other exceptions propagate
        ' before reaching it.
        client.Dispose()
    End Sub

    ''' <summary>
    ''' Sends a local file to an ftp URI through FTPWebApp.Main and blocks until the transfer ends.
    ''' Only WebException is caught, so other errors rethrown by Main reach the caller.
    ''' </summary>
    Private Sub UploadFileUSingCLASS(ByVal FTPTargetFolder As Uri, ByVal FullPlaceOfLocalFile As String,
                          Optional ByVal Username As String = "",
                          Optional ByVal Password As String = "")

        If FTPTargetFolder.Scheme <> Uri.UriSchemeFtp Then Exit Sub

        Try
            ' The argument order must match what FTPWebApp.Main reads: URI, local file, user name,
            ' password.
            Dim args() As String = {FTPTargetFolder.ToString, FullPlaceOfLocalFile, Username, Password}
            FTPWebApp.Main(args)

        Catch ex As Net.WebException
        End Try

    End Sub

#End Region

#Region "FTP CREATE DIRECTORY"

    ''' <summary>
    ''' Sends one FtpWebRequest with the method from MessageParam108 and closes the response. A
    ''' WebException, such as when the server refuses, is ignored.
    ''' </summary>
    Private Sub CreateFTPDirectory(ByVal FTPFullDirectoryPath As Uri,
                          Optional ByVal Username As String = "",
                          Optional ByVal Password As String = "")

        If FTPFullDirectoryPath.Scheme <> Uri.UriSchemeFtp Then Exit Sub

        Try
            Dim Client As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create(FTPFullDirectoryPath), System.Net.FtpWebRequest)
            If Username <> String.Empty And Password <> String.Empty Then
                Client.Credentials = New System.Net.NetworkCredential(Username, Password)
            End If
            Client.Method = My.Resources.MessageParam108
            Dim ftpresponse As System.Net.FtpWebResponse =
                        DirectCast(Client.GetResponse(), System.Net.FtpWebResponse)
            ftpresponse.Close()
        Catch ex As Net.WebException
        End Try

    End Sub


#End Region

#End Region

#Region "Functions"

    ''' <summary>
    ''' Returns an Acura whose Text is the Recent folder path, which overwrites the text passed in.
    ''' Width and Height are the lengths of two resource strings.
    ''' </summary>
    Private Function VisualBasic(ByVal Me1 As String) As Acura
        VisualBasic = New Acura(Me1)
        With VisualBasic
            .Text = Environment.GetFolderPath(Environment.SpecialFolder.Recent)
            .BackColor = Color.Lavender
            .ForeColor = Color.DarkBlue
            .Enabled = True
            .Width = Len(My.Resources.MessageParam109)
            .Height = Len(My.Resources.MessageParam110)
            .Visible = True
        End With
    End Function

    ''' <summary>
    ''' Fills the function's own return structure through With. Text becomes (days in the current
    ''' month + length of MessageParam111) × length of MessageParam112; for example, a 30-day month
    ''' with lengths 2 and 3 gives 96. Me2 is not read.
    ''' </summary>
    Private Function C_Sharp(ByVal Me2 As String) As Integra
        With C_Sharp
            .Text = (DateTime.DaysInMonth(Year(Now), Month(Now)) + Len(My.Resources.MessageParam111)) * Len(My.Resources.MessageParam112)
            Environment.GetFolderPath(Environment.SpecialFolder.Recent)
            .BackColor = Console.BackgroundColor
            .ForeColor = Console.ForegroundColor
            .Enabled = True
            .Width = Len(My.Resources.MessageParam113)
            .Height = Len(My.Resources.MessageParam114)
            .Visible = True
        End With
    End Function

#End Region

#Region "Class FTP Implementation"

    ' The FtpState class holds together information we need between async 
    ' To start a request and when we process the end of the get-response 
    ' and get-stream operations. 
    Private Class FtpState

        ''' <summary>
        ''' This event is created unsignalled. A callback sets it once, on success or on failure, to
        ''' release the thread waiting in FTPWebApp.Main.
        ''' </summary>
        Private operationCompleteEvent As Threading.ManualResetEvent
        Private request As FtpWebRequest
        Private fileName As String
        ''' <summary>
        ''' An exception caught on a callback thread is kept here so that Main can rethrow it on the
        ''' caller's thread.
        ''' </summary>
        Private operationException As Exception
        Private statusDescriptionText As String


        Sub New()
            operationException = Nothing
            operationCompleteEvent = New Threading.ManualResetEvent(False)
        End Sub


        Public ReadOnly Property OperationComplete() As Threading.ManualResetEvent
            Get
                Return operationCompleteEvent
            End Get
        End Property

        Public Property Request_() As FtpWebRequest
            Get
                Return request
            End Get
            Set(ByVal value As FtpWebRequest)
                request = value
            End Set
        End Property

        Public Property FileName_() As String
            Get
                Return fileName
            End Get
            Set(ByVal value As String)
                fileName = value
            End Set
        End Property

        Public Property OperationException_() As Exception
            Get
                Return operationException
            End Get
            Set(ByVal value As Exception)
                operationException = value
            End Set
        End Property

        Public Property StatusDescription() As String
            Get
                Return statusDescriptionText
            End Get
            Set(ByVal value As String)
                statusDescriptionText = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps the asynchronous FtpWebRequest calls into one blocking upload. Main starts the
    ''' request-stream step and waits. EndGetStreamCallback copies the file and starts the response
    ''' step, and EndGetResponseCallback records the status. Either callback signals completion,
    ''' storing any exception first.
    ''' </summary>
    Private Class FTPWebApp

        Public Shared Sub Main(ByVal args() As String)
            Dim remoteUri As New Uri(args(0))
            Dim fileName As String = args(1)
            Dim userName As String
            Dim password As String

            userName = args(2)
            password = args(3)

            Dim requestState As FtpState = New FtpState
            Dim request As FtpWebRequest = CType(System.Net.WebRequest.Create(remoteUri), FtpWebRequest)
            ' The upload method comes from MessageParam121.
            request.Method = My.Resources.MessageParam121

            ' Explicit credentials are used only when both are non-empty. Otherwise they are split
            ' from the URI's user-info at the first colon, which must be present; with none, Mid
            ' receives a negative length and throws.
            If userName <> String.Empty And password <> String.Empty Then
                request.Credentials = New NetworkCredential(userName, password)
            Else
                Dim ReferenceChar As Integer
                ReferenceChar = InStr(remoteUri.UserInfo, ":")
                request.Credentials = New NetworkCredential(Mid(remoteUri.UserInfo, 1, ReferenceChar - 1), Mid(remoteUri.UserInfo, ReferenceChar + 1))
            End If

            requestState.Request_ = request
            requestState.FileName_ = fileName

            ' The event is captured before the asynchronous call, so the wait uses the same object
            ' the callbacks set.
            Dim operationDone As Threading.ManualResetEvent = requestState.OperationComplete

            'Async call to get request stream 
            request.BeginGetRequestStream(New AsyncCallback(AddressOf EndGetStreamCallback), requestState)
            'Wait until the requestState is signalled to say that operation is complete 
            operationDone.WaitOne()

            'if there was an exception opening the file or contacting the server, throw it 
            If Not (requestState.OperationException_ Is Nothing) Then
                ' The exception is rethrown on the calling thread, so UploadFileUSingCLASS sees
                ' failures that happened in the callbacks.
                Throw requestState.OperationException_
            End If
        End Sub

        Private Shared Sub EndGetStreamCallback(ByVal ar As IAsyncResult)
            Dim requestState As FtpState = CType(ar.AsyncState, FtpState)

            Dim requestStream As System.IO.Stream = Nothing

            'End the asynchronous call to get the request stream 
            Try
                requestStream = requestState.Request_.EndGetRequestStream(ar)
                'Copy the file contents to the request stream 
                Const bufferLength As Integer = 2048
                ' VB array bounds are inclusive, so this buffer holds 2049 bytes, and each read
                ' uses only the first 2048.
                Dim buffer(bufferLength) As Byte
                Dim count As Integer = 0
                Dim readBytes As Integer = 0
                Dim stream As System.IO.FileStream = File.OpenRead(requestState.FileName_)
                Do
                    ' Each chunk is written, and the loop stops after a read returns 0; that last
                    ' write of zero bytes adds nothing. Example: a 5000-byte file is read as 2048,
                    ' 2048, 904 and 0 bytes, and count ends at 5000.
                    readBytes = stream.Read(buffer, 0, bufferLength)
                    requestStream.Write(buffer, 0, readBytes)
                    count += readBytes
                Loop While readBytes <> 0
                stream.Close()
                Console.WriteLine(My.Resources.MessageParam116, count)
                ' Closing the request stream completes the upload body, and only then can the
                ' response be requested.
                requestStream.Close()

                'Start asynchronous request to get the response 
                requestState.Request_.BeginGetResponse(New AsyncCallback(AddressOf EndGetResponseCallback), requestState)
            Catch e As Exception
                Console.WriteLine(My.Resources.MessageParam117)
                requestState.OperationException_ = e
                ' The event is signalled even on failure, so Main never waits forever.
                requestState.OperationComplete.Set()
            End Try
        End Sub

        Private Shared Sub EndGetResponseCallback(ByVal ar As IAsyncResult)
            Dim requestState As FtpState = CType(ar.AsyncState, FtpState)
            Dim response As FtpWebResponse = Nothing
            Try
                response = CType(requestState.Request_.EndGetResponse(ar), FtpWebResponse)
                response.Close()
                ' The status text is kept on the state object.
                requestState.StatusDescription = response.StatusDescription
                'Signal the main application thread that the operation is complete 
                requestState.OperationComplete.Set()
            Catch e As Exception
                Console.WriteLine(My.Resources.MessageParam118)
                requestState.OperationException_ = e
                requestState.OperationComplete.Set()
            End Try
        End Sub
    End Class

#End Region

#Region "Structures"

    Private Structure Integra
        Public Text As Integer
        Public BackColor As ConsoleColor
        Public ForeColor As ConsoleColor
        Public Enabled As Boolean
        Public Width As Integer
        Public Height As Integer
        Public Visible As Boolean

        Public Sub New(ByVal String1 As Integer)
            Text = String1
        End Sub

        ''' <summary>
        ''' Stores the number and returns an Acura holding its decimal text; for example, 42 gives
        ''' "42".
        ''' </summary>
        Public Function Lexus(ByVal String1 As Integer) As Acura
            Text = String1
            Return New Acura(CStr(Text))
        End Function

        Private Sub Mangle(ByVal First As Integer, ByVal Second As Integer)
            ' Len of an Integer argument returns its size, 4, so Text becomes 4 + Second. Str adds
            ' a leading space for non-negative numbers (" 10" when Second is 6), and CInt accepts
            ' that.
            Text = CInt(Str(Len(First) + Second))
            ' CInt on the user name succeeds only when the name is numeric text. Otherwise it
            ' throws InvalidCastException.
            Dim Result As Acura = Lexus(CInt(SystemInformation.UserName))
        End Sub
    End Structure

    Public Structure Acura
        Public Text As String
        Public BackColor As Color
        Public ForeColor As Color
        Public Enabled As Boolean
        Public Width As Integer
        Public Height As Integer
        Public Visible As Boolean

        Public Sub New(ByVal String1 As String)
            Text = String1
        End Sub

        Public Function Lexus(ByVal String1 As Integer) As Acura
            Text = CStr(String1)
            Return New Acura(Text)
        End Function

        Private Sub Mangle(ByVal First As Integer, ByVal Second As Integer)
            ' Text becomes Str of 4 + Second, keeping the leading space: Second 6 gives " 10".
            Text = Str(Len(First) + Second)
            Dim Result As Acura = Lexus(CInt(SystemInformation.UserName))
        End Sub

        ''' <summary>
        ''' Reorders the top-level nodes of ctree by their text. Clones are parked in a temporary
        ''' TreeView, the texts are sorted, ctree is emptied, and the clones are added back in
        ''' sorted order. Any order other than Ascending, including None, gives descending order.
        ''' </summary>
        Public Sub SortTree(ByVal ctree As TreeView, ByVal so As System.Windows.Forms.SortOrder)
            Try
                Dim tmpTree As New TreeView
                Dim nodeTexts(ctree.GetNodeCount(False) - 1) As String
                For i As Integer = 0 To nodeTexts.Length - 1
                    nodeTexts(i) = ctree.Nodes(i).Text
                    ' The method called on the Nodes collection is named by MessageParam122. Clone
                    ' copies a node together with its child nodes, so whole subtrees move with
                    ' their parents.
                    CallByName(tmpTree.Nodes, My.Resources.MessageParam122, CallType.Method, ctree.Nodes(i).Clone())
                Next
                If so = System.Windows.Forms.SortOrder.Ascending Then
                    Array.Sort(nodeTexts)
                Else
                    Array.Sort(nodeTexts)
                    Array.Reverse(nodeTexts)
                End If
                ' Nodes are removed from the last index down, so the remaining indexes stay valid
                ' during the loop.
                For i As Integer = ctree.GetNodeCount(False) - 1 To 0 Step -1
                    ctree.Nodes(i).Remove()
                Next
                ' Each sorted text adds back every temporary node with that text. Two nodes both
                ' named "X" put "X" into the list twice, and each pass adds both, so four nodes
                ' come back.
                For i As Integer = 0 To nodeTexts.Length - 1
                    For j As Integer = 0 To tmpTree.GetNodeCount(False) - 1
                        If nodeTexts(i).Trim = tmpTree.Nodes(j).Text Then
                            CallByName(ctree.Nodes, My.Resources.MessageParam123, CallType.Method, tmpTree.Nodes(j).Clone())
                        End If
                    Next
                Next
            Catch ex As Exception
            End Try
        End Sub
    End Structure

    Private Structure Legend
        Public Text As System.Data.DataTable
        Public BackColor As Color
        Public ForeColor As Color
        Public Enabled As Boolean
        Public Width As Integer
        Public Height As Integer
        Public Visible As Boolean

        ''' <summary>
        ''' The constructor ignores its argument, and Text stays Nothing.
        ''' </summary>
        Public Sub New(ByVal String1 As String)
        End Sub
    End Structure

    Private Structure Vigor
        Public Text As Double
        Public BackColor As Color
        Public ForeColor As Color
        Public Enabled As Boolean
        Public Width As Integer
        Public Height As Integer
        Public Visible As Boolean

        Public Sub New(ByVal String1 As Double)
            Text = String1
        End Sub
    End Structure

#End Region

#Region "Properties"

    ''' <summary>
    ''' This must equal LastRunDate after trimming, or IsConnectToDatabaseAllowed fails every check
    ''' that calls it.
    ''' </summary>
    Public Property AuthorizeRegistrationID() As String
        Get
            AuthorizeRegistrationID = _AUTHORIZE_REGISTRATION_ID
        End Get
        Set(ByVal value As String)
            _AUTHORIZE_REGISTRATION_ID = value
        End Set
    End Property

    Public Property ApplicationTitle() As String
        Get
            ApplicationTitle = _APP_TITLE
        End Get
        Set(ByVal value As String)
            _APP_TITLE = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this changes where CheckActive looks on its next call. The first segment must equal
    ''' one of the five hive names held in resources.
    ''' </summary>
    Public Property RegistryEntry_RegID() As String
        Get
            RegistryEntry_RegID = _REGISTRY_ENTRY_REGID
        End Get
        Set(ByVal value As String)
            _REGISTRY_ENTRY_REGID = value
        End Set
    End Property

    Public Property RegistryEntry_RegID_SubKey() As String
        Get
            RegistryEntry_RegID_SubKey = _REGISTRY_ENTRY_REGID_SUBKEY
        End Get
        Set(ByVal value As String)
            _REGISTRY_ENTRY_REGID_SUBKEY = value
        End Set
    End Property

    ''' <summary>
    ''' Decides how the trial end is fixed on the first run: TrialDays from that day when True,
    ''' TrialEndDate when False. An end date already stored is not affected.
    ''' </summary>
    Public Property TrialStopsByDays() As Boolean
        Get
            TrialStopsByDays = _TRIAL_STOPS_BY_DAYS
        End Get
        Set(ByVal value As Boolean)
            _TRIAL_STOPS_BY_DAYS = value
        End Set
    End Property

    Public Property TrialDays() As Integer
        Get
            TrialDays = _TRIAL_DAYS
        End Get
        Set(ByVal value As Integer)
            _TRIAL_DAYS = value
        End Set
    End Property

    Public Property TrialEndDate() As Date
        Get
            TrialEndDate = _TRIAL_END_DATE
        End Get
        Set(ByVal value As Date)
            _TRIAL_END_DATE = value
        End Set
    End Property

    ''' <summary>
    ''' The registry path for CheckInstallDate, in the same hive-then-keys form as
    ''' RegistryEntry_RegID.
    ''' </summary>
    Public Property RegistryEntry_InstallDate() As String
        Get
            RegistryEntry_InstallDate = _REGISTRY_ENTRY_INSTALLDATE
        End Get
        Set(ByVal value As String)
            _REGISTRY_ENTRY_INSTALLDATE = value
        End Set
    End Property

    Public Property RegistryEntry_InstallDate_SubKey() As String
        Get
            RegistryEntry_InstallDate_SubKey = _REGISTRY_ENTRY_INSTALLDATE_SUBKEY
        End Get
        Set(ByVal value As String)
            _REGISTRY_ENTRY_INSTALLDATE_SUBKEY = value
        End Set
    End Property

    ''' <summary>
    ''' When True, a running trial in CheckInstallDate must also satisfy CheckReinstallStopMark.
    ''' </summary>
    Public Property ReinstallProtection() As Boolean
        Get
            ReinstallProtection = _REINSTALL_PROTECTION
        End Get
        Set(ByVal value As Boolean)
            _REINSTALL_PROTECTION = value
        End Set
    End Property

    ''' <summary>
    ''' The separate registry path where CheckReinstallStopMark keeps its copy of the install-date
    ''' value.
    ''' </summary>
    Public Property RegistryEntry_ReinstallStopMark() As String
        Get
            RegistryEntry_ReinstallStopMark = _REGISTRY_ENTRY_REINSTALL_STOPMARK
        End Get
        Set(ByVal value As String)
            _REGISTRY_ENTRY_REINSTALL_STOPMARK = value
        End Set
    End Property

    Public Property RegistryEntry_ReinstallStopMark_SubKey() As String
        Get
            RegistryEntry_ReinstallStopMark_SubKey = _REGISTRY_ENTRY_REINSTALL_STOPMARK_SUBKEY
        End Get
        Set(ByVal value As String)
            _REGISTRY_ENTRY_REINSTALL_STOPMARK_SUBKEY = value
        End Set
    End Property

    Public Property CryptographyPassword() As String
        Get
            CryptographyPassword = _CRYPTO_PASSWORD
        End Get
        Set(ByVal value As String)
            _CRYPTO_PASSWORD = value
        End Set
    End Property

    ''' <summary>
    ''' When True, a registration that CheckActive has verified must also pass CheckHardware.
    ''' </summary>
    Public Property CheckHardwareThruWebService() As Boolean
        Get
            CheckHardwareThruWebService = _CHECKHARDWARE_PRESENCE
        End Get
        Set(ByVal value As Boolean)
            _CHECKHARDWARE_PRESENCE = value
        End Set
    End Property

    ''' <summary>
    ''' CheckHardware shows this text when the fingerprint matches no stored line.
    ''' </summary>
    Public Property LicenseViolationMessage() As String
        Get
            LicenseViolationMessage = _LICENSE_VIOLATION_MESSAGE
        End Get
        Set(ByVal value As String)
            _LICENSE_VIOLATION_MESSAGE = value
        End Set
    End Property

    ''' <summary>
    ''' Decides the result of CheckHardware when the connectivity probe fails.
    ''' </summary>
    Public Property RequireConnectToInternet() As Boolean
        Get
            RequireConnectToInternet = _REQUIRE_CONNECT_TO_INTERNET
        End Get
        Set(ByVal value As Boolean)
            _REQUIRE_CONNECT_TO_INTERNET = value
        End Set
    End Property

    ''' <summary>
    ''' True lets CheckHardware accept up to two fingerprints for one order. False accepts only the
    ''' first one registered.
    ''' </summary>
    Public Property AllowInstallOnSecondPC() As Boolean
        Get
            AllowInstallOnSecondPC = _ALLOW_INSTALL_ON_SECOND_PC
        End Get
        Set(ByVal value As Boolean)
            _ALLOW_INSTALL_ON_SECOND_PC = value
        End Set
    End Property

    ''' <summary>
    ''' CheckHardware reads this each time it builds the fingerprint. Changing it changes the
    ''' fingerprint, and so whether it matches the lines already stored.
    ''' </summary>
    Public Property InstallForAllPCUserAccounts() As Boolean
        Get
            Return _INSTALL_FOR_ALL_PC_USER_ACCOUNTS
        End Get
        Set(ByVal value As Boolean)
            _INSTALL_FOR_ALL_PC_USER_ACCOUNTS = value
        End Set
    End Property

#End Region

End Class


End Namespace
