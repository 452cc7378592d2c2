''' <summary>
''' Each test builds the main window on a new, unopened connection and sets up WhenOpen before Show,
''' because only the timer can act inside the modal logon dialog. One test checks that Cancel closes
''' the main window after it was shown. The other checks that a wrong password shows an error and
''' leaves the dialog open for a retry.
''' </summary>
Public Class LogonTests

    <Fact>
    Sub StartShowsLogonOverMainWindowAndCancelEndsIt()
        Dim main As New frmDatasetODP
        Dim mainWhileLogon As Boolean
        p_odpConn = New OracleConnection()
        WhenOpen(Function(f) TypeOf f Is frmLogonODP,
                 Sub(logon)
                     mainWhileLogon = main.Visible
                     CType(logon, frmLogonODP).cmdCancel.PerformClick()
                 End Sub)
        main.Show()
        Assert.Equal("ODP.NET + Dataset Read/Write", main.Text)
        Assert.True(main.cmdQuery.Enabled)
        Assert.False(main.cmdUpdate.Enabled)
        Pump(Function() main.IsDisposed)
        Assert.True(mainWhileLogon)
    End Sub

    <Fact>
    Sub WrongPasswordKeepsDialogOpenForAnotherTry()
        Dim main As New frmDatasetODP
        Dim caption As Func(Of String) = Nothing
        Dim afterError As String = Nothing
        p_odpConn = New OracleConnection()
        WhenOpen(Function(f) TypeOf f Is frmLogonODP,
                 Sub(form)
                     Dim logon As frmLogonODP = CType(form, frmLogonODP)
                     Enter(logon, "tiger2")
                     ' Set up before OK, because cmdOK_Click opens the error box modally.
                     caption = CloseMessageBox()
                     logon.cmdOK.PerformClick()
                     ' Read straight after the failed click: the dialog is still visible with
                     ' DialogResult None.
                     afterError = String.Join(",", logon.Visible, logon.DialogResult)
                     ' The same connection opens on the second try, so the first left it closed.
                     logon.txtPassword.Text = "tiger"
                     logon.cmdOK.PerformClick()
                 End Sub)
        main.Show()
        Pump(Function() afterError IsNot Nothing AndAlso Not Application.OpenForms.OfType(Of frmLogonODP)().Any())
        ' cmdOK_Click uses the dialog's own Text as the error box's caption.
        Assert.Equal("Logon", caption())
        Assert.Equal("True,None", afterError)
        Assert.True(main.Visible)
        main.Close()
    End Sub

End Class
