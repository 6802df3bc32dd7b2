Imports System.Net
Namespace OblaLix
''' <summary>
''' ComVisible lets the page loaded in activateWebBrowser call this class's public methods through
''' ObjectForScripting.
''' </summary>
<System.Runtime.InteropServices.ComVisible(True)> _
Public Class FormHost

#Region "General Variables"
    Dim objvb As New GenFunctions
    Dim devicesec As String = ""
    Dim macaddress As String = ""
    Public myform As String = ""
#End Region

#Region "LOAD"
    Sub ActivateProgram_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Settings.ApplicationName & " - " & myform
        ' Hands this form to page script, so ValidRegistration and BuyOblaLix can be called from
        ' the loaded page.
        activateWebBrowser.ObjectForScripting = Me
        devicesec = Dns.GetHostName()
        macaddress = objvb.getMacAddress
        Dim hasinternet As Boolean = True
        Try
            ' Any exception while opening the URL counts as offline; the Using block only checks
            ' that the stream opens.
            Using client = New WebClient(), stream = client.OpenRead("http://google.com")
                hasinternet = True
            End Using
        Catch
            hasinternet = False
        End Try
        If hasinternet Then
            ' myform must be set before the form loads; a value other than "bottom" or "trialex"
            ' leaves the browser blank.
            If myform = "bottom" Then
                Me.activateWebBrowser.Navigate("http://www.vendor.example/commerce/shop?id=" & devicesec & "&macaddress=" & macaddress)
            End If
            If myform = "trialex" Then
                Me.activateWebBrowser.Navigate("http://www.vendor.example/app/freetrialexpired")
            End If
        Else
            Me.activateWebBrowser.Visible = False
            Me.interneterrorLabel.Visible = True
        End If
    End Sub
#End Region

#Region "Class Functions"
    ''' <summary>
    ''' Stores thtext in the registry and thtext2 as the unlock setting and window-title suffix,
    ''' then sets thfilelimit to zero and closes the form.
    ''' </summary>
    Public Sub ValidRegistration(thtext, thtext2)
        My.Computer.Registry.SetValue(My.Settings.RegistrySequenceNumber, "Unlock", thtext)
        My.Settings.Myunlock = thtext2
        MainForm.ActivateToolStripMenuItem.Visible = True
        MainForm.buyoblalixButton.Visible = True
        MainForm.thfilelimit = 0
        MainForm.trialLabel.Text = ""
        MainForm.Text = My.Settings.ApplicationName & " - " & thtext2
        Me.Close()
    End Sub
    Public Sub BuyOblaLix(thstr)
        Process.Start("http://payments.example/integrator/cc/chargecrd?id=" & thstr)
    End Sub
#End Region

#Region "CLOSING"
    ''' <summary>
    ''' MainForm is re-enabled on every close, including the one ValidRegistration triggers.
    ''' </summary>
    Private Sub ActivateProgram_Closing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        MainForm.Enabled = True
    End Sub
#End Region

End Class
End Namespace
