''' <summary>
''' A Windows form that reads the EMP table from Oracle through an ODP.NET data adapter into the
''' DataSet dsOracle, shows it in a grid, and writes grid edits back. Load builds the adapter's four
''' commands and its table mapping in code, disables the update button and starts a timer. The
''' timer's single tick shows a logon dialog and closes this form if the user cancels. The query
''' button clears the DataSet, attaches every command to the connection p_odpConn, fills and binds
''' the grid, and only then enables the update button. The update button sends pending row changes
''' back. Because the update and delete commands match every original column value, a row changed in
''' the database since the fill fails to update instead of being overwritten.
''' </summary>
Public Class frmDatasetODP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because the adapter, DataSet, grid, timer and buttons
    ''' that the other handlers use are set up there.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Builds the adapter's commands at run time, before any query can run. The parameters of each
    ''' command are added in the same order as their placeholders appear in the SQL text. ODP.NET
    ''' binds parameters by position unless BindByName is set, so reordering a Parameters.Add line
    ''' or a placeholder silently sends values to the wrong columns.
    ''' </summary>
    Private Sub frmDatasetODP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' New command objects have no connection yet; cmdQuery_Click attaches p_odpConn to all
        ' four before Fill or Update uses them.
        Me.m_OdpDeleteCommand1 = New Oracle.DataAccess.Client.OracleCommand
        Me.m_OdpInsertCommand1 = New Oracle.DataAccess.Client.OracleCommand
        Me.m_OdpSelectCommand1 = New Oracle.DataAccess.Client.OracleCommand
        Me.m_OdpUpdateCommand1 = New Oracle.DataAccess.Client.OracleCommand

        Me.odpadpDataset.DeleteCommand = Me.m_OdpDeleteCommand1
        Me.odpadpDataset.InsertCommand = Me.m_OdpInsertCommand1
        Me.odpadpDataset.SelectCommand = Me.m_OdpSelectCommand1
        ' Fill names the first result set "Table". This mapping renames it to the DataTable "EMP"
        ' with each column under its own name. Update(dsOracle) uses the same mapping to find the
        ' table to write back.
        Me.odpadpDataset.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "EMP", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("EMPNO", "EMPNO"), New System.Data.Common.DataColumnMapping("ENAME", "ENAME"), New System.Data.Common.DataColumnMapping("JOB", "JOB"), New System.Data.Common.DataColumnMapping("MGR", "MGR"), New System.Data.Common.DataColumnMapping("HIREDATE", "HIREDATE"), New System.Data.Common.DataColumnMapping("SAL", "SAL"), New System.Data.Common.DataColumnMapping("COMM", "COMM"), New System.Data.Common.DataColumnMapping("DEPTNO", "DEPTNO")})})
        Me.odpadpDataset.UpdateCommand = Me.m_OdpUpdateCommand1
        '
        'm_OdpDeleteCommand1
        '
        Me.m_OdpDeleteCommand1.CommandText = "DELETE FROM EMP WHERE (EMPNO = :Original_EMPNO) AND (COMM = :Original_COMM OR :Or" & _
                                             "iginal_COMM1 IS NULL AND COMM IS NULL) AND (DEPTNO = :Original_DEPTNO OR :Origina" & _
                                             "l_DEPTNO1 IS NULL AND DEPTNO IS NULL) AND (ENAME = :Original_ENAME OR :Original_E" & _
                                             "NAME1 IS NULL AND ENAME IS NULL) AND (HIREDATE = :Original_HIREDATE OR :Original_" & _
                                             "HIREDATE1 IS NULL AND HIREDATE IS NULL) AND (JOB = :Original_JOB OR :Original_JOB" & _
                                             "1 IS NULL AND JOB IS NULL) AND (MGR = :Original_MGR OR :Original_MGR1 IS NULL AND" & _
                                             " MGR IS NULL) AND (SAL = :Original_SAL OR :Original_SAL1 IS NULL AND SAL IS NULL)"
        ' The WHERE clause tests each nullable column twice, because in SQL NULL = NULL is not
        ' true. For example, if the original COMM was null, "COMM = :Original_COMM" is unknown,
        ' but ":Original_COMM1 IS NULL AND COMM IS NULL" is true, so the row still matches. With
        ' positional binding each placeholder needs its own parameter, hence the pairs such as
        ' Original_COMM and Original_COMM1. Both members of a pair read the Original version of
        ' the same source column. EMPNO is tested only once, as a plain equality.
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_EMPNO", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "EMPNO", System.Data.DataRowVersion.Original, Nothing))
        ' Arguments are name, Oracle type, size, direction, nullable flag, precision, scale,
        ' source column, row version and value. Precision 7 with scale 2 allows values up to
        ' 99999.99. Size is 0 for numbers and dates, and the maximum length for Varchar2.
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_COMM", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "COMM", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_COMM1", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "COMM", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_DEPTNO", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(2, Byte), CType(0, Byte), "DEPTNO", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_DEPTNO1", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(2, Byte), CType(0, Byte), "DEPTNO", System.Data.DataRowVersion.Original, Nothing))
        ' Size 10 caps the string length bound for ENAME; the JOB parameters use 9 the same way.
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_ENAME", Oracle.DataAccess.Client.OracleDbType.Varchar2, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ENAME", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_ENAME1", Oracle.DataAccess.Client.OracleDbType.Varchar2, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ENAME", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_HIREDATE", Oracle.DataAccess.Client.OracleDbType.Date, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "HIREDATE", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_HIREDATE1", Oracle.DataAccess.Client.OracleDbType.Date, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "HIREDATE", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_JOB", Oracle.DataAccess.Client.OracleDbType.Varchar2, 9, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "JOB", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_JOB1", Oracle.DataAccess.Client.OracleDbType.Varchar2, 9, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "JOB", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_MGR", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "MGR", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_MGR1", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "MGR", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_SAL", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "SAL", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpDeleteCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_SAL1", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "SAL", System.Data.DataRowVersion.Original, Nothing))
        '
        'm_OdpInsertCommand1
        '
        Me.m_OdpInsertCommand1.CommandText = "INSERT INTO EMP (EMPNO, ENAME, JOB, MGR, HIREDATE, SAL, COMM, DEPTNO) VALUES (:EM" & _
                                             "PNO,:ENAME,:JOB,:MGR,:HIREDATE,:SAL,:COMM,:DEPTNO)"
        ' Insert parameters read the Current version of each column, in the column order of the
        ' INSERT text. A null in the row is sent as NULL because nothing here rejects it.
        Me.m_OdpInsertCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("EMPNO", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "EMPNO", System.Data.DataRowVersion.Current, Nothing))
        Me.m_OdpInsertCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("ENAME", Oracle.DataAccess.Client.OracleDbType.Varchar2, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ENAME", System.Data.DataRowVersion.Current, Nothing))
        Me.m_OdpInsertCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("JOB", Oracle.DataAccess.Client.OracleDbType.Varchar2, 9, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "JOB", System.Data.DataRowVersion.Current, Nothing))
        Me.m_OdpInsertCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("MGR", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "MGR", System.Data.DataRowVersion.Current, Nothing))
        Me.m_OdpInsertCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("HIREDATE", Oracle.DataAccess.Client.OracleDbType.Date, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "HIREDATE", System.Data.DataRowVersion.Current, Nothing))
        Me.m_OdpInsertCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("SAL", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "SAL", System.Data.DataRowVersion.Current, Nothing))
        Me.m_OdpInsertCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("COMM", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "COMM", System.Data.DataRowVersion.Current, Nothing))
        Me.m_OdpInsertCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("DEPTNO", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(2, Byte), CType(0, Byte), "DEPTNO", System.Data.DataRowVersion.Current, Nothing))
        '
        'm_OdpSelectCommand1
        '
        Me.m_OdpSelectCommand1.CommandText = "SELECT EMPNO, ENAME, JOB, MGR, HIREDATE, SAL, COMM, DEPTNO FROM EMP ORDER BY EMPN" & _
                                             "O"
        '
        'm_OdpUpdateCommand1
        '
        Me.m_OdpUpdateCommand1.CommandText = "UPDATE EMP SET EMPNO = :EMPNO,ENAME = :ENAME,JOB = :JOB,MGR = :MGR,HIREDATE = :H" & _
                                             "IREDATE,SAL = :SAL,COMM = :COMM,DEPTNO = :DEPTNO WHERE EMPNO = :Original_EMPNO AN" & _
                                             "D (COMM = :Original_COMM OR :Original_COMM1 IS NULL AND COMM IS NULL) AND (DEPTNO" & _
                                             " = :Original_DEPTNO OR :Original_DEPTNO1 IS NULL AND DEPTNO IS NULL) AND (ENAME =" & _
                                             " :Original_ENAME OR :Original_ENAME1 IS NULL AND ENAME IS NULL) AND (HIREDATE = :" & _
                                             "Original_HIREDATE OR :Original_HIREDATE1 IS NULL AND HIREDATE IS NULL) AND (JOB =" & _
                                             " :Original_JOB OR :Original_JOB1 IS NULL AND JOB IS NULL) AND (MGR = :Original_MGR" & _
                                             " OR :Original_MGR1 IS NULL AND MGR IS NULL) AND (SAL = :Original_SAL OR :Original_" & _
                                             "SAL1 IS NULL AND SAL IS NULL)"
        ' The SET part takes Current values, including EMPNO, so a changed key is written. The
        ' WHERE part locates the row by Original_EMPNO and the original values of the other
        ' columns, with the same null-pair pattern as the delete command.
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("EMPNO", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "EMPNO", System.Data.DataRowVersion.Current, Nothing))
        ' The shorter constructor leaves direction as Input and the source version as Current,
        ' matching what the longer form states explicitly for the other SET parameters.
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("ENAME", Oracle.DataAccess.Client.OracleDbType.Varchar2, 10, "ENAME"))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("JOB", Oracle.DataAccess.Client.OracleDbType.Varchar2, 9, "JOB"))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("MGR", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "MGR", System.Data.DataRowVersion.Current, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("HIREDATE", Oracle.DataAccess.Client.OracleDbType.Date, 0, "HIREDATE"))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("SAL", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "SAL", System.Data.DataRowVersion.Current, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("COMM", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "COMM", System.Data.DataRowVersion.Current, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("DEPTNO", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(2, Byte), CType(0, Byte), "DEPTNO", System.Data.DataRowVersion.Current, Nothing))
        ' From here the parameters must follow the WHERE placeholders exactly: EMPNO first, then
        ' COMM, DEPTNO, ENAME, HIREDATE, JOB, MGR and SAL, each pair in order.
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_EMPNO", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "EMPNO", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_COMM", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "COMM", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_COMM1", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "COMM", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_DEPTNO", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(2, Byte), CType(0, Byte), "DEPTNO", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_DEPTNO1", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(2, Byte), CType(0, Byte), "DEPTNO", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_ENAME", Oracle.DataAccess.Client.OracleDbType.Varchar2, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ENAME", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_ENAME1", Oracle.DataAccess.Client.OracleDbType.Varchar2, 10, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ENAME", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_HIREDATE", Oracle.DataAccess.Client.OracleDbType.Date, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "HIREDATE", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_HIREDATE1", Oracle.DataAccess.Client.OracleDbType.Date, 0, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "HIREDATE", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_JOB", Oracle.DataAccess.Client.OracleDbType.Varchar2, 9, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "JOB", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_JOB1", Oracle.DataAccess.Client.OracleDbType.Varchar2, 9, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "JOB", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_MGR", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "MGR", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_MGR1", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(4, Byte), CType(0, Byte), "MGR", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_SAL", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "SAL", System.Data.DataRowVersion.Original, Nothing))
        Me.m_OdpUpdateCommand1.Parameters.Add(New Oracle.DataAccess.Client.OracleParameter("Original_SAL1", Oracle.DataAccess.Client.OracleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(2, Byte), "SAL", System.Data.DataRowVersion.Original, Nothing))
        ' Update stays disabled until a query has filled the DataSet and connected the commands,
        ' so Update is never run on commands without a connection.
        Me.cmdUpdate.Enabled = False
        ' The logon dialog opens from the timer tick rather than here, so Load finishes before the
        ' dialog is shown.
        Me.tmrLoad.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the logon dialog once after the form loads. Cancelling it closes this form.
    ''' </summary>
    Private Sub tmrLoad_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLoad.Tick
        Dim frmLogon As Form
        ' The timer is stopped first so the tick runs only once; otherwise the dialog would reopen
        ' on every interval.
        Me.tmrLoad.Enabled = False
        frmLogon = New frmLogonODP
        Me.Cursor = Cursors.WaitCursor
        ' ShowDialog returns a DialogResult. The comparison with MsgBoxResult.Cancel works because
        ' both enumerations give Cancel the value 2.
        If frmLogon.ShowDialog() = MsgBoxResult.Cancel Then
            frmLogon.Dispose()
            frmLogon = Nothing
            Me.Cursor = Cursors.Default
            ' Exit Sub follows so the normal cleanup below does not run on a form that is closing.
            Me.Close()
            Exit Sub
        End If
        '
        frmLogon.Dispose()
        ' The dialog is disposed on both paths. Nothing from it is read here, so only its dialog
        ' result matters to this form.
        frmLogon = Nothing
        '
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reloads EMP from the database into a fresh DataSet and binds the grid. Any pending edits in
    ''' the old table are discarded without being saved.
    ''' </summary>
    Private Sub cmdQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuery.Click
        Dim strERR As String
        Dim dtabDataset As DataTableCollection
        '
        dtabDataset = Me.dsOracle.Tables
        ' Any failure in clearing, filling or binding skips the line that re-enables Update, so
        ' the button stays disabled after a failed query.
        Try
            '
            Me.Cursor = Cursors.WaitCursor
            '
            Me.cmdUpdate.Enabled = False
            '
            While dtabDataset.Count > 0
                ' Removes tables from the last to the first until none remain. Without this, Fill
                ' would add the fetched rows to the existing EMP table, and because no primary key
                ' is set the rows would appear twice.
                dtabDataset.RemoveAt(dtabDataset.Count - 1)
            End While
            '
            Me.odpadpDataset.DeleteCommand.Connection = p_odpConn
            ' All four commands share one connection. Fill and Update open a closed connection for
            ' the call and close it again, so the connection does not need to be open here.
            Me.odpadpDataset.SelectCommand.Connection = p_odpConn
            Me.odpadpDataset.InsertCommand.Connection = p_odpConn
            Me.odpadpDataset.UpdateCommand.Connection = p_odpConn
            '
            Me.odpadpDataset.Fill(Me.dsOracle)
            ' After Fill the only table is EMP, at index 0. If the query returned no rows, the
            ' table still exists and the grid shows it empty.
            Me.dgrdDataset.DataSource = dtabDataset.Item(0)
            Me.dgrdDataset.Refresh()
            '
            Me.cmdUpdate.Enabled = True
            '
        Catch
            '
            strERR = ErrorToString()
            ' ErrorToString returns the message of the error just caught. The message box uses the
            ' form's caption as its title.
            MsgBox(strERR, MsgBoxStyle.Exclamation, Me.Text)
            '
        Finally
            '
            Me.Cursor = Cursors.Default
            '
        End Try

    End Sub

    ''' <summary>
    ''' Sends every added, modified and deleted row of EMP to the database through the matching
    ''' adapter command. Rows that succeed are accepted and become unchanged. A row whose update or
    ''' delete matches no database row raises a concurrency error, which ends the call.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim strERR As String
        '
        Try
            '
            Me.Cursor = Cursors.WaitCursor
            '
            Me.odpadpDataset.Update(Me.dsOracle)
            '
        Catch
            '
            strERR = ErrorToString()
            ' No transaction is opened here, so rows written before a failure stay written. Rows
            ' not yet sent keep their pending changes, and clicking Update again retries them.
            MsgBox(strERR, MsgBoxStyle.Exclamation, Me.Text)
            '
        Finally
            '
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
