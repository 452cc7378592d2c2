' Drives the program's windows as a user would. The forms run on the test's own message loop, and
' a timer acts in the modal dialogs that they open, since a modal loop does not return until its
' dialog closes.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Driver
    Private Const Server As String = "Host=127.0.0.1;Port=1521;Database=orcl;Username=scott;Password=tiger"

    ''' <summary>
    ''' Runs action on the first open form that find picks, once the message loop shows it.
    ''' </summary>
    Sub WhenOpen(ByVal find As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim form As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso find(f))
                If form Is Nothing Then Exit Sub
                timer.Dispose()
                action(form)
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Closes the next message box to open, and returns a function that tells its caption.
    ''' </summary>
    Function CloseMessageBox() As Func(Of String)
        Dim caption As String = Nothing
        WhenOpen(Function(f) Not TypeOf f Is frmDatasetODP AndAlso Not TypeOf f Is frmLogonODP,
                 Sub(box)
                     caption = box.Text
                     box.Close()
                 End Sub)
        Return Function() caption
    End Function

    Sub Pump(ByVal done As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(30)
        Do Until done()
            If Date.Now > limit Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Sub Enter(ByVal logon As frmLogonODP, ByVal password As String)
        logon.txtUserID.Text = "scott"
        logon.txtPassword.Text = password
        logon.txtDataSource.Text = "localhost/orcl"
    End Sub

    ''' <summary>
    ''' Starts the program's main window on a new connection and logs on as scott.
    ''' </summary>
    Function LogOn() As frmDatasetODP
        Dim main As New frmDatasetODP
        Dim done As Boolean
        p_odpConn = New OracleConnection()
        WhenOpen(Function(f) TypeOf f Is frmLogonODP,
                 Sub(form)
                     Enter(CType(form, frmLogonODP), "tiger")
                     CType(form, frmLogonODP).cmdOK.PerformClick()
                     done = True
                 End Sub)
        main.Show()
        Pump(Function() done)
        Return main
    End Function

    ''' <summary>
    ''' Logs on over EMP's three test rows and presses Query.
    ''' </summary>
    Function Queried() As frmDatasetODP
        ResetEmp()
        Dim main As frmDatasetODP = LogOn()
        main.cmdQuery.PerformClick()
        Return main
    End Function

    Function Grid(ByVal main As frmDatasetODP) As DataTable
        Return CType(main.dgrdDataset.DataSource, DataTable)
    End Function

    ''' <summary>
    ''' Runs SQL on EMP from a session of its own, the way another user would.
    ''' </summary>
    Function Sql(ByVal text As String, ParamArray values() As Object) As DataTable
        Dim result As New DataTable
        Using connection As New NpgsqlConnection(Server), command As New NpgsqlCommand(text, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("p" & i, values(i))
            Next
            connection.Open()
            result.Load(command.ExecuteReader())
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Leaves EMP with three rows, out of EMPNO order, one with no commission.
    ''' </summary>
    Sub ResetEmp()
        Sql("DELETE FROM EMP")
        Sql("INSERT INTO EMP VALUES (@p0, 'JAMES', 'CLERK', 7698, @p1, 950, NULL, 30), " &
            "(@p2, 'SMITH', 'CLERK', 7902, @p1, 800, NULL, 20), (@p3, 'ALLEN', 'SALESMAN', 7698, @p1, 1600, 300, 30)",
            7900, New Date(1981, 12, 3), 7369, 7499)
    End Sub
End Module
