' Lets the user run a typed SQL statement against a database picked from a combo box and shows the
' result in a read-only grid. The caller must set objServer and the connection fields before the
' form loads, because Load lists objServer's databases and preselects sDatabase. The button click
' and the Enter key both call XemDuLieu, which builds the connection string, fetches a DataTable
' and formats its columns by data type.
Partial Public Class frmKiemTraSoLieuBangCauLenhSQL

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Set by the caller, then combined with the combo's database name into a connection string on
    ''' every query.
    ''' </summary>
    Public sServer As String
    Public sUserID As String
    Public sPwd As String
    Public sDatabase As String
    ''' <summary>
    ''' Must be assigned before the form loads, since Load enumerates its Databases.
    ''' </summary>
    Public objServer As SQLDMO.SQLServer
    Private m_DataAccess As DataAccess.DataOperation
    Private Sub XemDuLieu()
        Try
            ' The database comes from the combo's text rather than sDatabase, so the user's
            ' current choice is used, and a new DataOperation is created for each run.
            Dim sConnectionString = "server=" & sServer & ";uid=" & sUserID & ";pwd=" & sPwd & ";database=" & Me.cboDatabase.Text
            m_DataAccess = New DataAccess.DataOperation(sConnectionString)
            Dim sSQL As String
            sSQL = Me.txtSQL.Text
            Dim dtResult As DataTable
            dtResult = m_DataAccess.Table(sSQL)
            Me.myGrid.TableStyles.Clear()
            Dim dtgTableStyle As New DataGridTableStyle
            Me.myGrid.TableStyles.AddRange(New DataGridTableStyle() {dtgTableStyle})
            ' The style maps to the bound table's name so the grid builds a column style for each
            ' column, which the loop below looks up by column name.
            dtgTableStyle.MappingName = dtResult.TableName
            Me.myGrid.DataSource = dtResult

            Dim colDataColumn As DataColumn
            Dim strDataType As String
            For Each colDataColumn In dtResult.Columns
                strDataType = colDataColumn.DataType.ToString()
                Select Case strDataType
                    Case "System.Boolean"
                        dtgTableStyle.GridColumnStyles(colDataColumn.ColumnName).Alignment = HorizontalAlignment.Center
                    ' Numeric columns are right-aligned with thousands separators, so 1234.5 shows
                    ' as 1,234.5.
                    Case "System.Double", "System.Integer", "System.Decimal", "System.Int32", "System.Int64"
                        dtgTableStyle.GridColumnStyles(colDataColumn.ColumnName).Alignment = HorizontalAlignment.Right
                        CType(dtgTableStyle.GridColumnStyles(colDataColumn.ColumnName), DataGridTextBoxColumn).Format = "#,###.##"
                    Case "System.DateTime"
                        CType(dtgTableStyle.GridColumnStyles(colDataColumn.ColumnName), DataGridTextBoxColumn).Format = "dd/MM/yyyy"
                End Select
            Next
        Catch ex As Exception
            ' If the query fails before binding, the grid keeps showing the previous result.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnXem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXem.Click
        XemDuLieu()
        ' Focus goes back to the SQL box so the statement can be edited and run again.
        Me.txtSQL.Focus()
    End Sub

    Private Sub frmKiemTraSoLieuBangCauLenhSQL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.myGrid.ReadOnly = True
        Me.cboDatabase.Items.Clear()
        Dim dbSelect As SQLDMO.Database
        For Each dbSelect In objServer.Databases
            Me.cboDatabase.Items.Add(dbSelect.Name)
        Next
        Me.cboDatabase.Text = sDatabase
    End Sub

    Private Sub txtSQL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSQL.KeyDown
        If e.KeyCode = Keys.Enter Then
            XemDuLieu()
            Me.txtSQL.Focus()
        End If
    End Sub
End Class
