Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports System.Windows.Forms
Imports Cryptor
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 through its own buttons on a throwaway project of two source files. xUnit builds a
''' new instance for each test and disposes it afterwards. The assembly attribute above runs the
''' tests one at a time, because they share saved settings and scan Application.OpenForms.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private Const Module1 As String = "Module Module1" & vbLf & "    Sub Main()" & vbLf & vbLf & "        Console.WriteLine(""Hello"")" & vbLf & "    End Sub" & vbLf & "End Module" & vbLf
    Private Const Class1 As String = "Public Class Class1" & vbLf & "    Public Name As String = ""Class1""" & vbLf & "End Class" & vbLf
    ''' <summary>
    ''' A random folder name keeps runs apart. Dispose deletes the folder together with everything
    ''' the tests wrote there.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly project As String = Path.Combine(folder, "Demo.vbproj")
    Private ReadOnly form As New Form1
    ''' <summary>Every window that the handlers opened, as "caption|message".</summary>
    Private ReadOnly seen As New List(Of String)

    ''' <summary>
    ''' The project lists Class1.vb with a backslash path into Sub. That path and the blank line
    ''' before its entry both have to be handled for Class1.vb to be found.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(folder, "Sub"))
        File.WriteAllText(Path.Combine(folder, "Module1.vb"), Module1)
        File.WriteAllText(Path.Combine(folder, "Sub", "Class1.vb"), Class1)
        ' A blank line stands before the later entry; the project is read past it.
        File.WriteAllText(project, "<Project>" & vbLf & "  <ItemGroup>" & vbLf & "    <Compile Include=""Module1.vb"" />" & vbLf & vbLf &
            "    <Compile Include=""Sub\Class1.vb"" />" & vbLf & "  </ItemGroup>" & vbLf & "</Project>" & vbLf)
        form.Show()
        ' These are unticked after Show, because showing the form restores the saved options, as
        ' the first test checks. A test then packs or opens only when it ticks the box itself.
        form.chbxZIP.Checked = False
        form.CheckBox1.Checked = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        ' The recursive delete also removes encrypted sources, zips and solutions that tests
        ' added.
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Runs action while a timer answers each window that it opens: onOpen may take a window
    ''' first, else its caption and message are recorded and it is closed.
    ''' </summary>
    Private Sub Answer(ByVal action As Action, Optional ByVal onOpen As Func(Of Form, Boolean) = Nothing)
        ' A WinForms timer ticks on the UI thread whenever messages are pumped. It therefore fires
        ' while action sits inside the message loop of a modal box and can close that box. Ticks
        ' come every 50 ms.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    ' The copy is needed because closing a form removes it from OpenForms during
                    ' the loop.
                    For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        ' The main form and hidden windows are neither recorded nor closed.
                        If TypeOf open Is Form1 OrElse Not open.Visible Then Continue For
                        If onOpen IsNot Nothing AndAlso onOpen(open) Then Continue For
                        ' The text is read from a private field. A window without that field is
                        ' recorded with an empty message, such as "Caption|".
                        Dim message As FieldInfo = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        seen.Add(open.Text & "|" & If(message Is Nothing, "", CStr(message.GetValue(open))))
                        ' Closing ends the modal loop, so the click that opened the window can
                        ' return.
                        open.Close()
                    Next
                End Sub
            timer.Start()
            ' The Using block disposes the timer once action returns, so no tick reaches the next
            ' call.
            action()
        End Using
    End Sub

    ''' <summary>
    ''' Because of If(confirm, password), only the mismatch test passes a third argument.
    ''' </summary>
    Private Sub Encrypt(ByVal name As String, ByVal password As String, Optional ByVal confirm As String = Nothing)
        ' PerformClick on a Button clicks only a control that can be selected. The tab holding the
        ' button must therefore be the one shown.
        form.TabControl1.SelectedTab = form.TabPage1
        form.txbxEncPrj.Text = name
        form.txbxPswEnc.Text = password
        form.txbxPswEncConfirm.Text = If(confirm, password)
        Answer(AddressOf form.btnEncrypt.PerformClick)
    End Sub

    Private Sub Decrypt(ByVal password As String, Optional ByVal onOpen As Func(Of Form, Boolean) = Nothing)
        form.TabControl1.SelectedTab = form.TabPage2
        ' Decryption always targets the project file, even after a solution was encrypted.
        form.txbxDecPrj.Text = project
        form.txbxPswDec.Text = password
        Answer(AddressOf form.Button1.PerformClick, onOpen)
    End Sub

    ''' <summary>Decrypts behind the evaluation date check, which a test clears on its own Form1.</summary>
    Private Sub DecryptPastTheDateCheck(ByVal password As String)
        ' Emptying this private field on the test's own form lets the click go on to decryption.
        ' Without it, the register dialog appears, as the evaluation-date test shows.
        GetType(Form1).GetField("untilStop", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, String.Empty)
        Decrypt(password)
    End Sub

    Private Shared Sub ClickLink(ByVal label As LinkLabel)
        ' OnLinkClicked is protected, so it is invoked by reflection with the first link. This
        ' raises LinkClicked as a user click would.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(label, {New LinkLabelLinkClickedEventArgs(label.Links(0))})
    End Sub

    ''' <summary>Lets the window manager carry out a change of window state; Mono reads the state back from it.</summary>
    Private Shared Sub Settle()
        ' Twenty rounds of 50 ms give the window manager about a second.
        For i As Integer = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
    End Sub

    Private Sub AssertEncrypted(ByVal relativeName As String, ByVal original As String)
        Dim lines() As String = File.ReadAllLines(Path.Combine(folder, relativeName))
        Assert.StartsWith("' The source code encrypted ", lines(0))
        ' Module1 splits on vbLf into seven pieces: six lines and the empty tail. The encrypted
        ' file must therefore hold the header plus six lines, seven in all.
        Assert.Equal(original.Split(vbLf(0)).Length, lines.Length)
        ' Lines after the header may be empty. Every other line must be a comment of Base64
        ' characters.
        Assert.All(lines.Skip(1).Where(Function(line) line <> ""), Sub(line) Assert.Matches("^' [A-Za-z0-9+/=]+$", line))
    End Sub

    <Fact>
    Public Sub Start_RestoresTheSavedOptions_AndClosing_SavesThem()
        ' The settings are written before Form1 is constructed so that its start-up reads them.
        ' The Skater entry feeds the shared OpenFiltIn value.
        SaveSetting("Cryptor", "Options", "bZIP", "1")
        SaveSetting("Cryptor", "Options", "bOpen", "0")
        SaveSetting("Skater", "Positions", "OpenFiltIn", "2")
        Using started As New Form1
            started.Show()
            Assert.True(started.chbxZIP.Checked)
            Assert.False(started.CheckBox1.Checked)
            Assert.Equal(2, OpenFiltIn)
            started.chbxZIP.Checked = False
            started.CheckBox1.Checked = True
            ' Closing saves the options. The asserts after the Using block read what was written.
            started.Close()
        End Using
        Assert.Equal("0", GetSetting("Cryptor", "Options", "bZIP"))
        Assert.Equal("1", GetSetting("Cryptor", "Options", "bOpen"))
    End Sub

    <Fact>
    Public Sub Browse_PutsTheChosenFileInTheBox_AndRemembersAChangedFilter()
        ' Starting from filter 1 makes picking the second entry a change. Combo index 1 is
        ' 0-based, so it gives filter 2.
        OpenFiltIn = 1
        Dim solution As String = Path.Combine(folder, "Demo.sln")
        File.WriteAllText(solution, "")
        Answer(AddressOf form.btnEncPrj.PerformClick,
            Function(open)
                ' The dialog's own controls are private fields of FileDialog and are reached by
                ' reflection.
                Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form.dlgOpen)
                CType(field("fileTypeComboBox"), ComboBox).SelectedIndex = 1
                CType(field("fileNameComboBox"), ComboBox).Text = solution
                CType(field("openSaveButton"), Button).PerformClick()
                ' Returning True stops Answer from recording or closing the dialog, which the open
                ' button closes itself.
                Return True
            End Function)
        Assert.Equal(solution, form.txbxEncPrj.Text)
        Assert.Equal(2, OpenFiltIn)
        Assert.Equal("2", GetSetting("Skater", "Positions", "OpenFiltIn"))
    End Sub

    <Fact>
    Public Sub Encrypt_EncryptsEveryCodeFileOfTheProject()
        Encrypt(project, "secret")
        ' Exactly one window is expected, the success message.
        Assert.Equal({"Success|Encryption of " & project & " is done!"}, seen)
        AssertEncrypted("Module1.vb", Module1)
        AssertEncrypted(Path.Combine("Sub", "Class1.vb"), Class1)
    End Sub

    <Fact>
    Public Sub Encrypt_TakesTheFirstProjectOfASolution_AndRefusesItASecondTime()
        Dim solution As String = Path.Combine(folder, "Demo.sln")
        ' The solution names Demo.vbproj relative to its own folder. Encryption takes that first
        ' project.
        File.WriteAllText(solution, "Microsoft Visual Studio Solution File, Format Version 12.00" & vbLf &
            "Project(""{F184B08F-C81C-45F6-A57F-5ABD9991F28F}"") = ""Demo"", ""Demo.vbproj"", ""{7D2A4E7C-1B8F-4C55-9E4B-2E0B6C1D9A11}""" & vbLf & "EndProject" & vbLf)
        Encrypt(solution, "secret")
        AssertEncrypted("Module1.vb", Module1)
        Dim encrypted As String = File.ReadAllText(Path.Combine(folder, "Module1.vb"))
        Encrypt(solution, "secret")
        ' The messages join the folder and name with a backslash, not with Path.Combine, so the
        ' expected text is built the same way.
        Dim projectName As String = folder & "\Demo.vbproj"
        Assert.Equal({"Success|Encryption of " & projectName & " is done!",
                      "Do not encrypt one more time|The " & projectName & " project is already encrypted!"}, seen)
        ' The refused second run leaves the already encrypted file unchanged.
        Assert.Equal(encrypted, File.ReadAllText(Path.Combine(folder, "Module1.vb")))
    End Sub

    <Fact>
    Public Sub Encrypt_WithZipTicked_PacksTheProjectFolder()
        form.chbxZIP.Checked = True
        Encrypt(project, "secret")
        ' The zip is named after the project file with "_Encrypted.zip" added and sits beside it.
        Using zip As ZipArchive = ZipFile.OpenRead(Path.Combine(folder, "Demo.vbproj_Encrypted.zip"))
            ' The names are sorted ordinally. Folders inside the zip use a forward slash.
            Assert.Equal({"Demo.vbproj", "Module1.vb", "Sub/Class1.vb"}, zip.Entries.Select(Function(entry) entry.FullName).OrderBy(Function(name) name, StringComparer.Ordinal))
            Using reader As New StreamReader(zip.GetEntry("Module1.vb").Open())
                ' The packed copy matches the encrypted file on disk, so packing follows
                ' encryption.
                Assert.Equal(File.ReadAllText(Path.Combine(folder, "Module1.vb")), reader.ReadToEnd())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Encrypt_GivesAMessageForEachMissingOrWrongEntry()
        ' Each of these four runs stops at a different check, in the order asserted below. Each
        ' run opens one window.
        Encrypt("", "secret")
        Encrypt(Path.Combine(folder, "Module1.vb"), "secret")
        Encrypt(project, "")
        Encrypt(project, "secret", "secreT")
        Assert.Equal({"Select project name!|Please insert .NET project file name first.",
                      "Select project name!|Please insert a valid .NET project file name first.",
                      "Password!|Please insert password.",
                      "Password!|Password does not match."}, seen)
        ' A mismatch empties the confirm box.
        Assert.Equal("", form.txbxPswEncConfirm.Text)
        ' None of the refused runs touched the sources.
        Assert.Equal(Module1, File.ReadAllText(Path.Combine(folder, "Module1.vb")))
    End Sub

    <Fact>
    Public Sub Decrypt_ShowsTheRegisterDialog_OnceTheEvaluationDateHasPassed()
        Encrypt(project, "secret")
        seen.Clear()
        ' onOpen is called for every open window on every tick, so this stage counter carries
        ' progress between calls.
        Dim stage As Integer = 0 ' 0: click "Register now!", 1: wait for its warning, 2: cancel
        Decrypt("secret",
            Function(open)
                Dim register As frmRegister = TryCast(open, frmRegister)
                If register Is Nothing Then
                    ' At stage 1, a window other than the register dialog is the connection
                    ' warning from the link. Returning False lets Answer record and close it.
                    If stage = 1 Then stage = 2
                    Return False
                End If
                If stage = 0 Then
                    stage = 1
                    ' BeginInvoke queues the click so it runs after the tick handler returns. The
                    ' modal warning it opens would otherwise block inside the tick.
                    register.BeginInvoke(Sub() ClickLink(register.lnkLabel))
                ElseIf stage = 2 Then
                    ' The dialog's title is recorded before Button1 closes it.
                    seen.Add(register.Text)
                    register.Button1.PerformClick()
                End If
                Return True
            End Function)
        Assert.Equal({".NET Cryptor|Internet connection problem!", "Please Register"}, seen)
        AssertEncrypted("Module1.vb", Module1)
    End Sub

    <Fact>
    Public Sub Decrypt_RestoresTheFiles_AndAWrongPasswordLeavesThemEncrypted()
        Encrypt(project, "secret")
        seen.Clear()
        DecryptPastTheDateCheck("wrong")
        ' A wrong password gives a single error and leaves the files encrypted.
        Assert.Equal({"Error|Password does not match!"}, seen)
        AssertEncrypted("Module1.vb", Module1)
        seen.Clear()
        DecryptPastTheDateCheck("secret")
        Assert.Equal({"Success|Decryption of " & project & " is done!"}, seen)
        Assert.Equal(Module1, File.ReadAllText(Path.Combine(folder, "Module1.vb")))
        Assert.Equal(Class1, File.ReadAllText(Path.Combine(folder, "Sub", "Class1.vb")))
    End Sub

    <Fact>
    Public Sub EncryptAndDecrypt_ReportAListedFileThatIsMissing()
        ' With a listed file deleted, both passes still process Module1.vb and each reports the
        ' missing file once.
        File.Delete(Path.Combine(folder, "Sub", "Class1.vb"))
        Encrypt(project, "secret")
        AssertEncrypted("Module1.vb", Module1)
        DecryptPastTheDateCheck("secret")
        Assert.Equal(Module1, File.ReadAllText(Path.Combine(folder, "Module1.vb")))
        Assert.Equal(2, seen.Count)
        Assert.All(seen, Sub(shown) Assert.Matches("^Error\|.*Class1\.vb", shown))
        ' The progress bar is hidden again after the error.
        Assert.False(form.prbrDec.Visible)
    End Sub

    <Fact>
    Public Sub OpenAfterDecryption_TakesTheFallback_WhereTheLauncherIsMissing()
        Encrypt(project, "secret")
        seen.Clear()
        form.CheckBox1.Checked = True
        DecryptPastTheDateCheck("secret")
        Assert.Equal({"Success|Decryption of " & project & " is done!"}, seen)
        ' The launcher is absent here, so the option is unticked and disabled after decryption.
        Assert.False(form.CheckBox1.Checked)
        Assert.False(form.CheckBox1.Enabled)
    End Sub

    <Fact>
    Public Sub Tray_HidesTheMinimisedWindow_BringsItBack_AndExits()
        ' Minimising hides the form to the tray, which the test sees only after Settle.
        form.WindowState = FormWindowState.Minimized
        Settle()
        Assert.False(form.Visible)
        form.RestoreNETCryptorToolStripMenuItem.PerformClick()
        Settle()
        Assert.Equal(FormWindowState.Normal, form.WindowState)
        form.WindowState = FormWindowState.Minimized
        Settle()
        ' The private tray handler is called directly with a single left click.
        GetType(Form1).GetMethod("NotifyIcon1_MouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form.NotifyIcon1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Settle()
        Assert.Equal(FormWindowState.Normal, form.WindowState)
        form.CloseToolStripMenuItem.PerformClick()
        ' The close item disposes the form.
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub AboutLinks_OpenTheirPages_OrReportAConnectionProblem()
        Assert.Equal("http://www.drareren.example/support.asp", form.LinkLabel1.Links(0).LinkData)
        Assert.Equal("http://www.drareren.example", form.LinkLabel2.Links(0).LinkData)
        Answer(Sub() ClickLink(form.LinkLabel1))
        Answer(Sub() ClickLink(form.LinkLabel2))
        ' Both clicks end in the connection-problem message rather than opening a page.
        Assert.Equal({".NET Cryptor|Internet connection problem!", ".NET Cryptor|Internet connection problem!"}, seen)
    End Sub
End Class
