Public Class frmRegister
    ''' <summary>
    ''' Set curAppName before showing the form; it is the caption of every warning box below.
    ''' </summary>
    Public curAppName, frmNumber As String
    Public frmHeight As Integer
    Private Sub frmRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Sorry, your evaluation version of DrareRen .NET Cryptor is expired. " _
        & "Please note the .NET Cryptor is shareware. This software has become a Demo. " _
        & "You can either register it or browse the Demo version. If you like to use " _
        & ".NET Cryptor please buy the genuine version."
        ' 90000 milliseconds is 90 seconds, counted from when the form loads.
        Timer1.Interval = 90000
        Timer1.Enabled = True
    End Sub
    Private Sub lnkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLabel.LinkClicked
        ' Close runs only if Process.Start returns, so on failure the dialog stays open; any
        ' exception is reported as a connection problem.
        Try
            System.Diagnostics.Process.Start("http://drareren.example/SkaterDoc/order.htm")
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Internet connection problem!", curAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.drareren.example")
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Internet connection problem!", curAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.drareren.example/support.asp")
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Internet connection problem!", curAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' One handler serves the panel and all four labels inside it, so a click anywhere on the
    ''' partner badge opens the same page.
    ''' </summary>
    Private Sub MSgold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click, Label3.Click, Label4.Click, Label5.Click, Panel2.Click
        Try
            System.Diagnostics.Process.Start("https://solutionfinder.microsoft.com/Partners/PartnerDetailsView.aspx?partnerid=PARTNER_ID")
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Internet connection problem!", curAppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
