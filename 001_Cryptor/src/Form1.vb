Imports System.Security.Cryptography
Imports System.IO
Imports System.Environment
Imports System.Text
Imports Microsoft.VisualStudio.Zip

''' <summary>
''' Form that turns every source file of a .NET project into comment lines holding Base64
''' ciphertext, and turns them back, using one password for all lines. It also hides to the
''' notification area when minimized and keeps its options in the per-user application settings.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Cut-off value in the same zero-padded year/month/day form as Td.Text, so the plain string
    ''' comparison in Button1_Click orders the two values by date. An empty value turns that check
    ''' off.
    ''' </summary>
    Private untilStop As String = "2013/03/29"

    Public Sub New()
        InitializeComponent()
        ' Form1_Load has no Handles clause, so this AddHandler is the only thing that wires it to
        ' Load. Without it, Td, the restored options and the link targets would stay unset.
        AddHandler Me.Load, AddressOf Form1_Load
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Builds today's date as a fixed-width string. The padding turns month 3 into "03", so it
        ' sorts before "10" when compared as text, which Button1_Click relies on.
        Td = New Acura(Year(Now) & "/" & _
            Month(Now).ToString.PadLeft(2, "0"c) & "/" & _
            DateAndTime.Day(Now).ToString.PadLeft(2, "0"c))
        Try
            ' Each stored value defaults to the field's current state, so a missing settings entry
            ' leaves the option as it was. Only the exact string "1" reads as True.
            bZIP = GetSetting("Cryptor", "Options", "bZIP", IIf(bZIP, "1", "0")) = "1"
            bOpen = GetSetting("Cryptor", "Options", "bOpen", IIf(bOpen, "1", "0")) = "1"
            ' The filter index is stored under a different application and section name than the
            ' two flags. It is written back as soon as it changes in btnPrj_Click, not when the
            ' form closes.
            OpenFiltIn = GetSetting("Skater", "Positions", "OpenFiltIn", OpenFiltIn)
        Catch ex As Exception
        End Try
        ' Assigning Checked fires the CheckedChanged handlers, which write the same values back
        ' into bZIP and bOpen.
        chbxZIP.Checked = bZIP
        CheckBox1.Checked = bOpen
        ' Each label's target is kept in its first link's LinkData, which the LinkClicked handlers
        ' pass to Process.Start.
        LinkLabel1.Links(0).LinkData = "http://www.drareren.example/support.asp"
        LinkLabel2.Links(0).LinkData = "http://www.drareren.example"
    End Sub

    Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Only the two flags are saved on close, because OpenFiltIn has already been saved
            ' when it changed. Exceptions are swallowed so that a settings failure never blocks
            ' closing.
            SaveSetting("Cryptor", "Options", "bZIP", IIf(bZIP, "1", "0"))
            SaveSetting("Cryptor", "Options", "bOpen", IIf(bOpen, "1", "0"))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Minimizing hides the window completely. It comes back only through the notification
            ' icon or its restore menu item.
            If Windows.Forms.FormWindowState.Minimized = Me.WindowState Then
                Me.TopMost = False
                Me.Hide()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NotifyIcon1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick, RestoreNETCryptorToolStripMenuItem.Click
        Try
            ' Restoring by double-click or from the menu brings the window back as topmost. The
            ' single-click handler below restores it without topmost.
            Me.TopMost = True
            Me.Show()
            Me.WindowState = Windows.Forms.FormWindowState.Normal
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NotifyIcon1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick, NotifyIcon1.MouseDoubleClick
        Try
            ' Right clicks do not restore the window. Because MouseDoubleClick is also handled
            ' here, a double-click runs both this handler and NotifyIcon1_DoubleClick.
            If e.Button <> Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Me.Show()
                Me.WindowState = Windows.Forms.FormWindowState.Normal
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The link is marked visited before the launch, so it shows as visited even if starting
        ' the browser fails.
        LinkLabel1.Links(LinkLabel1.Links.IndexOf(e.Link)).Visited = True
        Try
            ' Any failure to start the default handler for the link data is reported as a
            ' connection problem.
            Process.Start(e.Link.LinkData.ToString)
        Catch ex As Exception
            MessageBox.Show("Internet connection problem!", ".NET Cryptor", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        LinkLabel2.Links(LinkLabel2.Links.IndexOf(e.Link)).Visited = True
        Try
            Process.Start(e.Link.LinkData.ToString)
        Catch ex As Exception
            MessageBox.Show("Internet connection problem!", ".NET Cryptor", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub chbxZIP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxZIP.CheckedChanged
        ' Keeps the field in step with the box, so FormClosing saves the user's latest choice.
        bZIP = chbxZIP.Checked
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        bOpen = CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' Value type used here only through its Text field, which holds the date string built in
    ''' Form1_Load.
    ''' </summary>
    Private Structure Acura
        Public Text As String
        Public BackColor As System.Drawing.Color
        Public ForeColor As System.Drawing.Color
        Public Enabled As Boolean
        Public Width As Integer
        Public Height As Integer
        Public Visible As Boolean

        ''' <summary>
        ''' Sets only Text. The other fields keep their default values.
        ''' </summary>
        Public Sub New(ByVal String1 As String)
            Me.Text = String1
        End Sub

        Public Function Lexus(ByVal String1 As Integer) As Acura
            Me.Text = String1
            Return New Acura(Me.Text)
        End Function

        Private Sub Lexus(ByVal String1 As Integer, ByVal a As Integer)
            Me.Text = Str$(Len(String1) + a)
            Dim wAcura As Acura = Me.Lexus(SystemInformation.UserName)
        End Sub
    End Structure
    ''' <summary>
    ''' Td.Text stays Nothing until Form1_Load assigns a new value.
    ''' </summary>
    Dim Td As New Acura

    ''' <summary>
    ''' One handler serves both browse buttons. The clicked button's Name decides the dialog title
    ''' and which text box receives the chosen path.
    ''' </summary>
    Private Sub btnPrj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncPrj.Click, btnDecPrj.Click
        Try
            Dim btnClicked As Button = sender
            With dlgOpen
                .Title = "Open Project to " & IIf(btnClicked.Name = "btnEncPrj", "En", "De") & "crypt"
                .Filter = "projects (*.vbproj;*.csproj)|*.vbproj;*.csproj|solutions (*.sln)|*.sln"
                ' FilterIndex is 1-based: 1 selects the project filter and 2 the solution filter,
                ' matching the two pairs in Filter.
                .FilterIndex = OpenFiltIn
                .RestoreDirectory = True
                .Multiselect = False
                If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If btnClicked.Name = "btnEncPrj" Then
                        txbxEncPrj.Text = dlgOpen.FileName
                    Else
                        txbxDecPrj.Text = dlgOpen.FileName
                    End If
                    ' The filter the user ended on is saved at once, so the next dialog opens on
                    ' the same file type.
                    If dlgOpen.FilterIndex <> OpenFiltIn Then
                        OpenFiltIn = dlgOpen.FilterIndex
                        SaveSetting("Skater", "Positions", "OpenFiltIn", OpenFiltIn)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypt.Click
        Try
            If txbxEncPrj.Text = String.Empty Then
                MessageBox.Show("Please insert .NET project file name first.", "Select project name!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                Try
                    ' Starting Mid at Len-3 returns the last four characters: "a.sln" (length 5)
                    ' gives ".sln" and never reaches the second test. Starting at Len-6 returns
                    ' the last seven, for ".vbproj" or ".csproj". A name shorter than four
                    ' characters gives a start below 1, so Mid throws and the Catch reports the
                    ' name as invalid.
                    If LCase(Mid(txbxEncPrj.Text, Len(txbxEncPrj.Text) - 3)) <> ".sln" Then
                        If LCase(Mid(txbxEncPrj.Text, Len(txbxEncPrj.Text) - 6)) <> ".vbproj" And LCase(Mid(txbxEncPrj.Text, Len(txbxEncPrj.Text) - 6)) <> ".csproj" Then
                            MessageBox.Show("Please insert a valid .NET project file name first.", "Select project name!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show("Please insert a valid .NET project file name first.", "Select project name!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If

            Try
                ' Both fields are compared untrimmed here, but Encrypt receives the trimmed
                ' password, so spaces around it do not change the key.
                If txbxPswEnc.Text = String.Empty Then
                    MessageBox.Show("Please insert password.", "Password!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txbxPswEnc.Focus()
                    Exit Sub
                ElseIf txbxPswEnc.Text <> txbxPswEncConfirm.Text Then
                    MessageBox.Show("Password does not match.", "Password!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' On a mismatch both boxes are cleared, so the password must be typed twice
                    ' again.
                    txbxPswEnc.Text = String.Empty
                    txbxPswEncConfirm.Text = String.Empty
                    txbxPswEnc.Focus()
                    Exit Sub
                End If
            Catch ex As Exception
            End Try

            Dim sProjectName0 As String = txbxEncPrj.Text
            Dim sTmp As String = ""
            Dim dirInfo As New System.IO.FileInfo(sProjectName0)
            ' For a solution, only the first line naming a .vbproj" or .csproj" path is used. That
            ' path is resolved against the solution's folder.
            If LCase(dirInfo.Extension) = ".sln" Then
                Try
                    Dim sr = New StreamReader(sProjectName0)
                    Dim Pos, LenStr As Integer
                    Do
                        sTmp = sr.ReadLine()

                        Pos = InStr(sTmp, ".vbproj""")
                        If Pos = 0 Then Pos = InStr(sTmp, ".csproj""")
                        If Pos > 0 Then
                            ' Pos is where the extension starts, and the last quote before it
                            ' marks the start of the relative path. Example: in x, "Sub\A.vbproj",
                            ' y, Pos is 10 and the quote is at 4, so LenStr is 5 and the length
                            ' Pos + 7 - LenStr = 12 takes Sub\A.vbproj.
                            LenStr = InStrRev(Mid(sTmp, 1, Pos), """") + 1
                            sProjectName0 = dirInfo.Directory.FullName + "\" + Mid(sTmp, LenStr, Pos + 7 - LenStr)
                            Exit Do
                        End If
                    Loop Until sTmp Is Nothing
                    sr.Close()
                    sr.Dispose()
                Catch ex As Exception
                End Try
            End If

            ' The resolved file's extension alone decides VB or C# handling for the rest of the
            ' method.
            dirInfo = New System.IO.FileInfo(sProjectName0)
            Dim bIsVbProject As Boolean = LCase(dirInfo.Extension) = ".vbproj"
            ' The array starts with one empty slot. Each found file fills the last slot and then
            ' grows the array, so the last element is always Nothing and the loop below skips it.
            Dim CodeFiles(0) As String

            Dim sr1 = New StreamReader(sProjectName0)
            Dim Pos1, LenStr1 As Integer
            Do
                sTmp = sr1.ReadLine()
                ' A code file is recognised by its extension directly followed by a double quote.
                ' Only the first match on each line is taken, and the path is joined to the
                ' project's folder.
                Pos1 = InStr(sTmp, IIf(bIsVbProject, ".vb", ".cs") & Chr(34))
                If Pos1 > 0 Then
                    ' This is the same backward quote scan as for the solution. The length Pos1 +
                    ' 3 - LenStr1 covers the three-character extension.
                    LenStr1 = InStrRev(Mid(sTmp, 1, Pos1), """") + 1
                    CodeFiles(CodeFiles.GetUpperBound(0)) = dirInfo.Directory.FullName + "\" + Mid(sTmp, LenStr1, Pos1 + 3 - LenStr1)
                    ReDim Preserve CodeFiles(CodeFiles.GetUpperBound(0) + 1)
                End If
            Loop Until sTmp Is Nothing
            sr1.Close()
            sr1.Dispose()

            prbrEnc.Visible = True
            prbrEnc.Value = 1
            For i = 0 To CodeFiles.GetUpperBound(0)
                If Not (CodeFiles(i) Is Nothing) Then
                    Try
                        ' A temporary file left over from an interrupted run is removed first.
                        ' Failure here, usually because no such file exists, is ignored.
                        Kill(CodeFiles(i) & ".Crypted_") 'Delete file if was not deleted earlier
                    Catch ex As Exception
                    End Try
                    Dim re As New System.IO.StreamReader(CodeFiles(i))
                    Dim sw As System.IO.StreamWriter
                    Try
                        ' If the temporary file cannot be created, the reader is closed before
                        ' rethrowing. The outer handler then reports the error without the source
                        ' file still being held open.
                        sw = New System.IO.StreamWriter(CodeFiles(i) & ".Crypted_")
                    Catch
                        re.Close() : Throw
                    End Try

                    Try
                        Dim bIsFirst As Boolean = True
                        Do
                            sTmp = re.ReadLine()
                            If bIsFirst Then
                                bIsFirst = False
                                ' A first line that starts with the header comment marks a file
                                ' already processed. The whole run stops there, and only the
                                ' current temporary file is discarded.
                                If InStr(sTmp, IIf(bIsVbProject, "'", "//") & " The source code encrypted ") = 1 Then
                                    Try
                                        re.Close() : sw.Close()
                                        re.Dispose() : sw.Dispose()
                                    Catch
                                    End Try
                                    Try
                                        Kill(CodeFiles(i) & ".Crypted_")
                                    Catch ex As Exception
                                    End Try
                                    prbrEnc.Visible = False
                                    MessageBox.Show("The " & sProjectName0 & " project is already encrypted!", "Do not encrypt one more time", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                Else
                                    ' Otherwise the header is written first, and the first line
                                    ' falls through to be encrypted like the others. This header
                                    ' is the marker that both this check and the decryption side
                                    ' look for. Even an empty source file gets one.
                                    sw.WriteLine(IIf(bIsVbProject, "'", "//") & " The source code encrypted by using .NET Cryptor utility (Skater .NET Obfuscator package) " & Chr(32) & "Copyright © DrareRen")
                                End If
                            End If
                            If sTmp Is Nothing Then Exit Do
                            ' Empty lines stay empty, so the output keeps one line per input line.
                            ' Every other line becomes a comment holding Base64 ciphertext, with a
                            ' space after the comment sign that decryption strips.
                            If sTmp = String.Empty Then
                                sw.WriteLine()
                            Else
                                sw.WriteLine(IIf(bIsVbProject, "' ", "// ") & Encrypt(sTmp, Trim(Me.txbxPswEnc.Text), "1"))
                            End If
                        Loop Until sTmp Is Nothing
                        sw.Close()
                    Finally
                        ' The Finally closes both streams again to cover the error path. Any
                        ' exception from the repeated Close is swallowed.
                        Try
                            re.Close() : sw.Close()
                            re.Dispose() : sw.Dispose()
                        Catch
                        End Try
                    End Try
                    Try
                        Try
                            ' The original is deleted and the temporary file renamed into its
                            ' place only after the temporary file has been fully written.
                            Kill(CodeFiles(i))
                        Catch
                        End Try
                        Rename(CodeFiles(i) & ".Crypted_", CodeFiles(i))
                        ' The divisor also counts the trailing empty slot. With three files the
                        ' upper bound is 3, so the bar reads 25, 50 and 75 and is hidden before it
                        ' reaches 100.
                        prbrEnc.Value = 100 / (CodeFiles.GetUpperBound(0) + 1) * (i + 1)
                        Me.Refresh()
                    Catch ex As Exception
                    End Try
                End If
            Next
            prbrEnc.Visible = False

            If chbxZIP.Checked Then 'Create zip file
                Try
                    Dim sPath As String = dirInfo.Directory.FullName + "\"
                    ' Every file under the project folder, including subfolders, is added with its
                    ' path made relative by removing the folder prefix. The archive is named after
                    ' the project file plus _Encrypted.zip and written into that folder.
                    Dim FileNames() As String = System.IO.Directory.GetFiles(sPath, "*.*", System.IO.SearchOption.AllDirectories)
                    For i = 0 To FileNames.GetUpperBound(0)
                        FileNames(i) = Replace(FileNames(i), sPath, "")
                    Next
                    ' Archive errors are swallowed, so the success message still appears when
                    ' zipping fails.
                    Dim zip As New ZipFileCompressor(sPath + dirInfo.Name + "_Encrypted.zip", sPath, FileNames, True, True)
                Catch ex As Exception
                End Try
            End If


            MessageBox.Show("Encryption of " & sProjectName0 & " is done!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception 'Error
            prbrEnc.Visible = False
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' When the cut-off is set and today's string is equal to it or sorts after it,
            ' decryption is refused and the registration form opens instead.
            If untilStop <> String.Empty Then
                If untilStop <= Td.Text Then
                    Dim ANo2010 As New frmRegister
                    ANo2010.curAppName = ".NET Cryptor"
                    ANo2010.ShowDialog()
                    Exit Sub
                End If
            End If

            If txbxDecPrj.Text = String.Empty Then
                MessageBox.Show("Please insert .NET project file name first.", "Select project name!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                Try
                    ' This is the same suffix test as for encryption. A name shorter than four
                    ' characters fails inside Mid and is reported as invalid.
                    If LCase(Mid(txbxDecPrj.Text, Len(txbxDecPrj.Text) - 3)) <> ".sln" Then
                        If LCase(Mid(txbxDecPrj.Text, Len(txbxDecPrj.Text) - 6)) <> ".vbproj" And LCase(Mid(txbxDecPrj.Text, Len(txbxDecPrj.Text) - 6)) <> ".csproj" Then
                            MessageBox.Show("Please insert a valid .NET project file name first.", "Select project name!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show("Please insert a valid .NET project file name first.", "Select project name!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If
            Try
                ' Decryption has no confirmation field. A wrong password is only found when the
                ' first encrypted line fails to decrypt.
                If txbxPswDec.Text = String.Empty Then
                    MessageBox.Show("Please insert password.", "Password!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txbxPswDec.Focus()
                    Exit Sub
                End If
            Catch ex As Exception
            End Try

            Dim sProjectName0 As String = txbxDecPrj.Text
            Dim sTmp As String = ""
            Dim dirInfo As New System.IO.FileInfo(sProjectName0)
            If LCase(dirInfo.Extension) = ".sln" Then
                Try
                    Dim sr = New StreamReader(sProjectName0)
                    Dim Pos, LenStr As Integer
                    Do
                        sTmp = sr.ReadLine()

                        Pos = InStr(sTmp, ".vbproj""")
                        If Pos = 0 Then Pos = InStr(sTmp, ".csproj""")
                        If Pos > 0 Then
                            LenStr = InStrRev(Mid(sTmp, 1, Pos), """") + 1
                            sProjectName0 = dirInfo.Directory.FullName + "\" + Mid(sTmp, LenStr, Pos + 7 - LenStr)
                            Exit Do
                        End If
                    Loop Until sTmp Is Nothing
                    sr.Close()
                    sr.Dispose()
                Catch ex As Exception
                End Try
            End If


            dirInfo = New System.IO.FileInfo(sProjectName0)
            Dim bIsVbProject As Boolean = LCase(dirInfo.Extension) = ".vbproj"
            ' Project and code-file discovery repeats the encryption side exactly, so both sides
            ' find the same files in the same order.
            Dim CodeFiles(0) As String

            Dim sr1 = New StreamReader(sProjectName0)
            Dim Pos1, LenStr1 As Integer
            Do
                sTmp = sr1.ReadLine()
                Pos1 = InStr(sTmp, IIf(bIsVbProject, ".vb", ".cs") & Chr(34))
                If Pos1 > 0 Then
                    LenStr1 = InStrRev(Mid(sTmp, 1, Pos1), """") + 1
                    CodeFiles(CodeFiles.GetUpperBound(0)) = dirInfo.Directory.FullName + "\" + Mid(sTmp, LenStr1, Pos1 + 3 - LenStr1)
                    ReDim Preserve CodeFiles(CodeFiles.GetUpperBound(0) + 1)
                End If
            Loop Until sTmp Is Nothing
            sr1.Close()
            sr1.Dispose()

            prbrDec.Visible = True
            prbrDec.Value = 1
            For i = 0 To CodeFiles.GetUpperBound(0)
                If Not (CodeFiles(i) Is Nothing) Then
                    Try
                        Kill(CodeFiles(i) & ".Crypted_") 'Delete file if was not deleted earlier
                    Catch ex As Exception
                    End Try
                    ' DoChecked turns True once the header line has passed. It controls whether
                    ' later lines are decrypted and whether the original file is replaced.
                    Dim DoChecked As Boolean = False
                    Dim re As New System.IO.StreamReader(CodeFiles(i))
                    Dim sw As System.IO.StreamWriter
                    Try
                        sw = New System.IO.StreamWriter(CodeFiles(i) & ".Crypted_")
                    Catch
                        re.Close() : Throw
                    End Try

                    Try
                        Dim bIsFirst As Boolean = True
                        Do
                            sTmp = re.ReadLine()
                            If bIsFirst Then
                                ' A file without the header is closed and its temporary file
                                ' deleted. bIsFirst stays True, so the loop exits at the next
                                ' test, the original is left untouched and the remaining files
                                ' still run.
                                If InStr(sTmp, IIf(bIsVbProject, "'", "//") & " The source code encrypted ") <> 1 Then
                                    Try
                                        re.Close() : sw.Close()
                                        re.Dispose() : sw.Dispose()
                                    Catch
                                    End Try
                                    Try
                                        Kill(CodeFiles(i) & ".Crypted_")
                                    Catch ex As Exception
                                    End Try
                                Else
                                    bIsFirst = False
                                End If
                            End If
                            ' The loop ends at end of file, or straight after a missing header.
                            ' For an empty file ReadLine gives Nothing and InStr returns 0, so the
                            ' file is treated as not encrypted.
                            If sTmp Is Nothing Or bIsFirst Then Exit Do
                            ' The header line reaches this point while DoChecked is still False,
                            ' so it is left out of the output.
                            If DoChecked Then
                                If sTmp = String.Empty Then
                                    sw.WriteLine(String.Empty)
                                Else
                                    ' Removes the comment sign that Encrypt wrote. Starting at
                                    ' position 3 drops the two characters of the VB prefix, and
                                    ' starting at 4 drops the three of the C# prefix. Trim then
                                    ' removes stray spaces around the Base64 text.
                                    sTmp = Trim(Mid(sTmp, IIf(bIsVbProject, 3, 4)))
                                    If sTmp = String.Empty Then
                                        sw.WriteLine(String.Empty)
                                    Else
                                        Dim ssTmp As String = Decrypt(sTmp, Trim(Me.txbxPswDec.Text), "1")
                                        ' Decrypt returns an empty string on any failure, and that
                                        ' is read as a wrong password. The run stops, and the
                                        ' current file is left as it was.
                                        If ssTmp = String.Empty Then
                                            Try
                                                re.Close() : sw.Close()
                                                re.Dispose() : sw.Dispose()
                                            Catch
                                            End Try
                                            Try
                                                Kill(CodeFiles(i) & ".Crypted_")
                                            Catch ex As Exception
                                            End Try
                                            prbrDec.Visible = False
                                            MessageBox.Show("Password does not match!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit Sub
                                        End If
                                        sw.WriteLine(ssTmp)
                                    End If
                                End If
                            End If
                            DoChecked = True
                        Loop Until sTmp Is Nothing
                        sw.Close()
                    Finally
                        Try
                            re.Close() : sw.Close()
                            re.Dispose() : sw.Dispose()
                        Catch
                        End Try
                    End Try
                    Try
                        ' Only files that had the header are replaced, but the progress bar
                        ' advances for skipped files too.
                        If DoChecked Then
                            Try
                                Kill(CodeFiles(i))
                            Catch
                            End Try
                            Rename(CodeFiles(i) & ".Crypted_", CodeFiles(i))
                        End If
                        prbrDec.Value = 100 / (CodeFiles.GetUpperBound(0) + 1) * (i + 1)
                        Me.Refresh()
                    Catch ex As Exception
                    End Try
                End If
            Next
            prbrDec.Visible = False

            If CheckBox1.Checked Then
                Try
                    Me.WindowState = FormWindowState.Minimized
                    ' The launcher path is built from the common program files folder. Quoting
                    ' both the executable and the project path keeps spaces in either from
                    ' splitting the command.
                    Dim LauncherCmd As String() = {Chr(34), GetFolderPath(SpecialFolder.CommonProgramFiles), "\microsoft shared\MSEnv\VSLauncher.exe" & Chr(34) & Chr(32) & Chr(34), sProjectName0, Chr(34)}
                    ' Because Wait is True, this call blocks until the launched process exits. The
                    ' form stays minimized meanwhile, and this path shows no success message.
                    Shell(LauncherCmd(0) + LauncherCmd(1) + LauncherCmd(2) + LauncherCmd(3) + LauncherCmd(4), AppWinStyle.NormalFocus, True)
                Catch ex As Exception
                    ' If launching fails, the open option is unchecked and disabled. Unchecking it
                    ' also clears bOpen through CheckBox1_CheckedChanged, so FormClosing saves it
                    ' as off.
                    CheckBox1.Checked = False
                    CheckBox1.Enabled = False
                    MessageBox.Show("Decryption of " & sProjectName0 & " is done!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            Else
                MessageBox.Show("Decryption of " & sProjectName0 & " is done!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception 'Error
            prbrDec.Visible = False
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the text, encodes it as UTF-16, encrypts it with a key and IV derived from the
    ''' password and salt, and returns Base64. A failure during setup returns an empty string. Both
    ''' callers pass the same salt, which Decrypt needs to rebuild the same key.
    ''' </summary>
    Function Encrypt(ByVal Text As String, ByVal psw As String, ByVal slt As String) As String
        Try
            Dim SaltBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(slt)
            Dim ToBeEncrypted() As Byte = System.Text.Encoding.Unicode.GetBytes(StrReverse(Text))
            Dim pdb As New PasswordDeriveBytes(psw, SaltBytes)
            Dim ms As New MemoryStream()
            Dim EncAlgo As TripleDES = TripleDES.Create()
            ' Key and IV come from one derivation stream: the first 16 bytes become a two-part
            ' TripleDES key and the next 8 become the IV. Decrypt must request them in the same
            ' order and sizes.
            EncAlgo.Key = pdb.GetBytes(16)
            EncAlgo.IV = pdb.GetBytes(8)
            Dim cs As New CryptoStream(ms, EncAlgo.CreateEncryptor(), CryptoStreamMode.Write)
            Try
                cs.Write(ToBeEncrypted, 0, ToBeEncrypted.Length)
                ' Closing the CryptoStream flushes the final padded block into ms. Reading ms
                ' before this would lose the last block.
                cs.Close()
                Dim Encryptedtext As Byte() = ms.ToArray()
                ms.Close()
                Return Convert.ToBase64String(Encryptedtext)
            Catch ex As Exception
            Finally
                Try
                    cs.Close() : ms.Close()
                Catch
                End Try
            End Try
        Catch
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Mirrors Encrypt in reverse order: Base64 decode, decrypt with the identically derived key
    ''' and IV, decode UTF-16, then reverse the characters.
    ''' </summary>
    Function Decrypt(ByVal Text As String, ByVal psw As String, ByVal slt As String) As String
        Try
            Dim SaltBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(slt)
            Dim ToBeDecrypted() As Byte = Convert.FromBase64String(Text)
            Dim pdb As New PasswordDeriveBytes(psw, SaltBytes)
            Dim ms As New MemoryStream()
            Dim EncAlgo As TripleDES = TripleDES.Create()
            EncAlgo.Key = pdb.GetBytes(16)
            EncAlgo.IV = pdb.GetBytes(8)
            Dim cs As New CryptoStream(ms, EncAlgo.CreateDecryptor(), CryptoStreamMode.Write)
            cs.Write(ToBeDecrypted, 0, ToBeDecrypted.Length)
            cs.Close()
            Dim DecryptedBytes As Byte() = ms.ToArray()
            ms.Close()
            ' Reversing here undoes the StrReverse that Encrypt applied before encrypting.
            Return StrReverse(System.Text.Encoding.Unicode.GetString(DecryptedBytes))
        Catch
            ' Any failure, including invalid Base64 or a padding mismatch under a different key,
            ' yields an empty string. The decryption handler treats that as a wrong password.
            Return String.Empty
        End Try
    End Function
End Class
