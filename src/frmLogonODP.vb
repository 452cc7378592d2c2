''' <summary>
''' Logon dialog. It gives p_odpConn its connection string and opens it.
''' </summary>
Public Class frmLogonODP
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Opens p_odpConn with the three values. Only a successful Open closes the dialog; a failure
    ''' is shown and the dialog stays open for another try.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim strERR As String
        '
        Try
            '
            Me.Cursor = Cursors.WaitCursor
            '
            p_odpConn.ConnectionString = "User Id=" & Me.txtUserID.Text & ";Password=" & Me.txtPassword.Text & ";Data Source=" & Me.txtDataSource.Text
            p_odpConn.Open()
            '
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            '
        Catch
            '
            strERR = ErrorToString()
            MsgBox(strERR, MsgBoxStyle.Exclamation, Me.Text)
            '
        Finally
            '
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
