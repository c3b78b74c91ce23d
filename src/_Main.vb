' Menu handlers for the main window. Two of them install or remove the Windows service by running
' external tools, and the rest open the analysis and validation dialogs, open a PDF, or end the
' program.
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class _Main

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.AppStarting
        System.Windows.Forms.Cursor.Show()
        Try
            ' With the third argument True, Shell hides the window and waits until the tool exits.
            ' installutil is looked up through the working directory and PATH, so a missing tool
            ' throws and goes to the Catch.
            Shell("installutil sstlm.exe", AppWinStyle.Hide, True)
            Shell(GetPath() + "\ConfigService.exe config sstlm  type= interact type= own", AppWinStyle.Hide, True)
            ' Writing under HKEY_LOCAL_MACHINE needs administrator rights. If this fails, the error
            ' is shown instead of the success message.
            Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("system\CurrentControlSet\control\Session Manager\Environment", True)
                ' If OpenSubKey returns Nothing because the key is missing, SetValue throws, and
                ' the Catch shows that error.
                Key.SetValue("SSTLM", System.Net.Dns.GetHostName())
            End Using
            ' This call does not wait, so the success message appears before the service has
            ' started, and a failed start is not reported here.
            Shell("cmd.exe /c net start sstlm")
            MsgBox("DALTATO License Manager Service Registered Successfully", MsgBoxStyle.Exclamation, Module1.Description)
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Module1.Description)
        End Try
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        System.Windows.Forms.Cursor.Show()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim response As MsgBoxResult = MsgBox("Remove the SSTLM Service from the Control Panel Service. Really want to proceed", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "SSTLM Service")
        If response = MsgBoxResult.Yes Then
            ' The service is stopped and waited for before it is uninstalled. Neither exit code is
            ' checked, so the success message is shown either way.
            Shell("cmd.exe /c net stop sstlm", AppWinStyle.Hide, True)
            Shell("installutil.exe /u sstlm.exe", AppWinStyle.Hide, True)
            MsgBox("DALTATO License Manager Service unregistered Successfully", MsgBoxStyle.Exclamation, Module1.Description)
        End If
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Fills in the local machine name as the server before the modal dialog opens.
        AnalyseTool.SrvName.Text = Module1.MachineName
        AnalyseTool.ShowDialog()
    End Sub

    ''' <summary>
    ''' End stops the process at once, without running form closing events.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        End
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        On Error GoTo Errdesc
        ' Opens the PDF with its associated program. A missing file or a missing handler goes to
        ' Errdesc.
        System.Diagnostics.Process.Start(GetPath() & "\security.pdf")
        Exit Sub
Errdesc:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Plant Design-to-CAEPIPE Interface")
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem11_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ValTool.ShowDialog()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        AnalyseTool.TCtrl.SelectedTab = AnalyseTool.AbtPage
        AnalyseTool.ShowDialog()

    End Sub
End Class
