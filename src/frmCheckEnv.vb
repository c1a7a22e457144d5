''' <summary>
''' Checks the environment when the form loads, then hands over to frmMain. Load calls init_app
''' first so cThisApp.strTitle can fill the captions. It then repaints before CheckAll runs.
''' blnEnvironmentCheck is read but not assigned in this form, and it gates only the Continue
''' button. Timer1 moves on regardless of that flag.
''' </summary>
Public Class frmCheckEnv
    ''' <summary>
    ''' End stops the whole process, so disposing this form also closes frmMain.
    ''' </summary>
    Private Sub frmCheckEnv_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        End
    End Sub

    Private Sub frmCheckEnv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        init_app()
        Me.Text = cThisApp.strTitle & "  ... checking environment ..."
        Me.ToolStripStatusLabel1.Text = "---"
        Me.ToolStripStatusLabel2.Text = cThisApp.strTitle
        Me.Refresh()
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' Pumps pending messages so the new captions show before CheckAll starts.
        System.Windows.Forms.Application.DoEvents()
        CheckAll()
        If blnEnvironmentCheck = False Then
        End If
    End Sub

    Private Sub btnContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        ' When the check failed, the click does nothing.
        If blnEnvironmentCheck = True Then
            frmMain.Show()
            Me.Hide()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        frmMain.Show()
        Me.Hide()
        ' Disabling the timer prevents later ticks from showing frmMain again.
        Me.Timer1.Enabled = False
    End Sub

    Private Sub btnClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipboard.Click
        Try
            Clipboard.SetText(Me.TextBox1.Text)
        Catch ex As Exception
            ' A clipboard failure is only printed to debug output and is never shown to the user.
            Debug.Print(" failed " & ex.Message)
        End Try
    End Sub

    Private Sub frmCheckEnv_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

End Class
