#Region "Reference"
'*********************************************************************************************************************
Imports System.IO
Imports SQLDMO
Imports System.Threading
'*********************************************************************************************************************
#End Region
''' <summary>
''' Main form of the data-management tool; it connects to a SQL Server through SQLDMO and, once
''' connected, offers create, backup, restore, update, shrink, attach, detach and delete operations
''' on its databases.
''' </summary>
Public Class frmQuanlySolieu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared server connection; each connect replaces it, and btnKiemTraSoLieu_Click hands this
    ''' same object to the checking form.
    ''' </summary>
    Private objServer As New SQLDMO.SQLServer
    'Biến kiểm tra kết nối đến SQLSERVER
    Dim blnKetNoi As Boolean = False
    ''' <summary>
    ''' Name of the SQLDMO backup device, set in Load; btnRestore_Click uses this field,
    ''' btnBackup_Click uses the same name as a literal, so both remove and recreate one device.
    ''' </summary>
    Dim strBackupDevice As String
    Dim strAppPath As String
    ''' <summary>
    ''' Language read from Config.ini; only the value "VN" selects the Vietnamese message texts, any
    ''' other value selects English.
    ''' </summary>
    Dim sNgonNgu As String
    Dim sServer As String
    Dim sDatabase As String
    Dim sUID As String
    Dim sPwd As String
    Dim iNamLamViec As Integer
    Dim mTuDien As New GeneralObject.TuDien("", "VN")
    ''' <summary>
    ''' Progress window shown on a worker thread by GetStart while a long operation runs, and closed
    ''' by the handler at its end.
    ''' </summary>
    Dim myProgress As New TVProgressForm
    Private myThreadStart As ThreadStart
    Private myThread As Thread

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <STAThread()> _
    Shared Sub Main()
        System.Windows.Forms.Application.Run(New frmQuanlySolieu)
    End Sub
    ''' <summary>
    ''' Walks the registered server groups depth first: nested groups are listed before the servers
    ''' of the group that holds them, so every registered server name at any depth ends up in
    ''' cboServer.
    ''' </summary>
    Private Sub ListServerGroups( _
        ByVal ServerGroups As SQLDMO.ServerGroups)
        Dim mServerGroup As SQLDMO.ServerGroup
        For Each mServerGroup In ServerGroups
            If mServerGroup.ServerGroups.Count > 0 Then
                ListServerGroups(mServerGroup.ServerGroups)
            End If
            ListRegisteredServers(mServerGroup)
        Next
    End Sub
    Private Sub ListRegisteredServers( _
       ByVal ServerGroup As SQLDMO.ServerGroup)
        Dim mServer As SQLDMO.RegisteredServer
        For Each mServer In ServerGroup.RegisteredServers
            cboServer.Items.Add(mServer.Name)

        Next
    End Sub
    Private Sub btnKetNoiSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKetNoiSQL.Click
        ' Each long operation follows this pattern: start a new thread that shows the progress
        ' form, then Sleep(0) gives up the rest of this thread's time slice so that thread can get
        ' to run before the work begins.
        myThreadStart = New ThreadStart(AddressOf GetStart)
        myThread = New Thread(myThreadStart)
        myThread.Start()
        System.Threading.Thread.Sleep(0)
        'Kết nối đến SQLSERVER
        Try
            ' The connection of the previous server object is closed before it is replaced.
            If blnKetNoi Then objServer.DisConnect()
            objServer = New SQLServerClass

            Try
                objServer.Connect(cboServer.Text, txtUID.Text, txtPwd.Text)
            Catch ex As System.Exception
                ' If Connect throws, Start is tried with the same server, login and password; if
                ' that also throws, the outer Catch marks the connection as down and shows the
                ' error.
                objServer.Start(True, cboServer.Text, txtUID.Text, txtPwd.Text)
            End Try
            If sNgonNgu = "VN" Then
                MsgBox("Kết nối thành công", MsgBoxStyle.Information)
            Else
                MsgBox("Successful connect !!!", MsgBoxStyle.Information)
            End If

            blnKetNoi = True
            ' TinhTrang enables the tabs before DanhSachDatabase lists the databases, and both
            ' depend on blnKetNoi being True by now.
            TinhTrang()
            DanhSachDatabase()
        Catch ex As System.Exception
            blnKetNoi = False
            TinhTrang()
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
        myProgress.Close()


    End Sub

    ''' <summary>
    ''' The order matters: GetSystemInfo must fill the config fields before they are copied into the
    ''' text boxes, TinhTrang disables the tabs until a connect succeeds, and the final call
    ''' connects at once with the values from Config.ini. If Config.ini is missing, FileOpen throws
    ''' here and the form never reaches the connect.
    ''' </summary>
    Private Sub frmQuanlySolieu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objApplication As New SQLDMO.Application
        ' Registered server groups come from the local SQLDMO application object, not from the
        ' network, so cboServer lists only servers registered on this machine.
        objApplication.ServerGroups.Refresh()
        ListServerGroups(objApplication.ServerGroups)
        objApplication = Nothing
        GetSystemInfo()
        strBackupDevice = "KeToanDevice"
        strAppPath = System.Windows.Forms.Application.StartupPath
        TinhTrang()
        cboServer.Text = sServer
        txtUID.Text = sUID
        txtPwd.Text = sPwd
        ' The year is an Integer, so a config without NamLamViec shows 0 here.
        cboNamLamViec.Text = iNamLamViec
        txtPwd.Focus()
        ' Template folder is a sibling of the startup folder: a startup path of "C:\App\Bin" gives
        ' "C:\App\Database".
        txtSampleFolder.Text = System.IO.Directory.GetParent(System.Windows.Forms.Application.StartupPath).FullName & "\Database"
        mTuDien.SetTuDienNgonNgu()
        mTuDien.ChuyenDoiNgonNgu(Me)
        ' The connect handler is called directly, so opening the form also shows the progress
        ' window and a success or error message.
        btnKetNoiSQL_Click(sender, e)

    End Sub

    Private Sub TinhTrang()
        tabUpdate.Enabled = blnKetNoi
        tabBackup.Enabled = blnKetNoi
        tabRestore.Enabled = blnKetNoi
        tabTaoBoSoLieu.Enabled = blnKetNoi
        tabXoaSoLieu.Enabled = blnKetNoi
        btnKiemTraSoLieu.Enabled = blnKetNoi
    End Sub

    ''' <summary>
    ''' ShowDialog's result is not checked; on Cancel the text box receives whatever FileName the
    ''' shared openFile dialog last held, which may come from another button.
    ''' </summary>
    Private Sub btnDataFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataFile.Click
        With openFile
            .Filter = "*.mdf|*.mdf"
            .ShowDialog()
            txtDataFile.Text = .FileName
        End With
    End Sub

    Private Sub btnDataLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataLog.Click
        With openFile
            .Filter = "*.ldf|*.ldf"
            .ShowDialog()
            txtDataLog.Text = .FileName
        End With
    End Sub

    Private Sub btnTaoBoSoLieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTaoBoSoLieu.Click
        myThreadStart = New ThreadStart(AddressOf GetStart)
        myThread = New Thread(myThreadStart)
        myThread.Start()
        System.Threading.Thread.Sleep(0)
        Try
            ' Same folder that txtTenCongTyMoi_VietTat_Validated builds into the default file
            ' paths: folder "D:\Data", abbreviation "ABC" and year "2010" give "D:\Data\ABC\2010".
            Dim strFolder As String = txtSampleFolder.Text & "\" & txtTenCongtyMoi_VietTat.Text & "\" & cboNamLamViec.Text
            ' Template files are copied only when the target .mdf does not exist; an existing .mdf
            ' is attached as it is. File.Copy throws if the .ldf target already exists, and the
            ' Catch below then reports it.
            If System.IO.File.Exists(txtDataFile.Text) = False Then
                If System.IO.Directory.Exists(strFolder) = False Then
                    System.IO.Directory.CreateDirectory(strFolder)
                End If
                System.IO.File.Copy(txtSampleFolder.Text & "\Ketoan.mdf", txtDataFile.Text)
                System.IO.File.Copy(txtSampleFolder.Text & "\Ketoan.ldf", txtDataLog.Text)
            End If

            ' Steps run in order: attach the files as a new database, run the message procedure
            ' script against it through osql, then look it up by name on the server; any failure
            ' skips the rest and goes to the Catch.
            TaoBoSoLieuTuFileMdfLdf(txtDataFile.Text, txtDataLog.Text, txtDataName.Text)
            ThucthiSQLFile(txtSampleFolder.Text & "\SqlFile\sp_TaoMessage.sql", txtDataName.Text)
            Dim mDatabase As SQLDMO.Database = objServer.Databases.Item(txtDataName.Text)
            ' No WHERE clause, so every row of Sys_ThongTinKhachHang is rewritten. CInt throws on
            ' a non-numeric year; single quotes in the company and server names are doubled so
            ' they stay inside the string literals, and the server name is stored with a trailing
            ' semicolon.
            mDatabase.ExecuteImmediate("Update Sys_ThongTinKhachHang set NamLamViec=" & CInt(cboNamLamViec.Text) & ",TenCty=N'" & txtTenCongTyMoi.Text.Replace("'", "''") & "',TenMaySuDung='" & cboServer.Text.Replace("'", "''") & ";',MaSoThue='',DienThoai='',Fax='',DiaChi='',UnLockKey=''")
            ' Each Delete is a separate statement, so if one fails the remaining tables keep their
            ' rows and the tables already emptied stay empty.
            If chkXoaSoLieuDemo.Checked = True Then
                mDatabase.ExecuteImmediate("Delete from PS_ChungTu")
                mDatabase.ExecuteImmediate("Delete from PS_BangKeGTGT")
                mDatabase.ExecuteImmediate("Delete from PS_CongNoHoaDon")
                mDatabase.ExecuteImmediate("Delete from PS_KhauHao")
                mDatabase.ExecuteImmediate("Delete from PS_TaiSan")
                mDatabase.ExecuteImmediate("Delete from PS_ThanhToanHoaDon")
                mDatabase.ExecuteImmediate("Delete from PS_TonKho")
                mDatabase.ExecuteImmediate("Delete from PS_DonHang")
                mDatabase.ExecuteImmediate("Delete from BC_TongHop")
                mDatabase.ExecuteImmediate("Delete from DM_VatTu")
                mDatabase.ExecuteImmediate("Delete from DM_LoaiVatTu")
                mDatabase.ExecuteImmediate("Delete from DM_KieuVatTu")
                mDatabase.ExecuteImmediate("Delete from DM_KhoHang")
                mDatabase.ExecuteImmediate("Delete from DM_YeuToQuanLy")
                mDatabase.ExecuteImmediate("Delete from DM_LoaiYeuToQuanLy")
                mDatabase.ExecuteImmediate("Delete from DM_DoiTuongCongNo")
                mDatabase.ExecuteImmediate("Delete from DM_LoaiDoiTuongCongNo")
                mDatabase.ExecuteImmediate("Delete from DM_KhuVuc")
                mDatabase.ExecuteImmediate("Delete from DM_NhanVienKD")
                mDatabase.ExecuteImmediate("Delete from DM_NhomTaiSan")
                mDatabase.ExecuteImmediate("Delete from DM_DonViQuanLy")
                mDatabase.ExecuteImmediate("Delete from TL_BangLuong")
                mDatabase.ExecuteImmediate("Delete from TL_NhanVien")
            End If

            ' Rewrites Config.ini so that its Database entry names the new database, which
            ' DanhSachDatabase then selects in the combo boxes.
            ChangeSystemInfo()
            If sNgonNgu = "VN" Then
                MsgBox("Hoàn tất!!!", MsgBoxStyle.Information)
            Else
                MsgBox("Completed!!!", MsgBoxStyle.Information)
            End If
            DanhSachDatabase()
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        myProgress.Close()
    End Sub

    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        myThreadStart = New ThreadStart(AddressOf GetStart)
        myThread = New Thread(myThreadStart)
        myThread.Start()
        System.Threading.Thread.Sleep(0)

        Try
            Dim mBackupDevice As SQLDMO.BackupDevice
            ' A device with this name is removed first so the one added below points at the file
            ' chosen now instead of a file from an earlier run.
            For Each mBackupDevice In objServer.BackupDevices
                If mBackupDevice.Name = "KeToanDevice" Then
                    mBackupDevice.Remove()
                    Exit For
                End If
            Next
            mBackupDevice = New SQLDMO.BackupDevice
            With mBackupDevice
                .Name = strBackupDevice
                .PhysicalLocation = txtBackupFile.Text
                ' Disk dump type makes the device a file on disk at PhysicalLocation.
                .Type = SQLDMO_DEVICE_TYPE.SQLDMODevice_DiskDump
            End With
            objServer.BackupDevices.Add(mBackupDevice)

            Dim mBackup As SQLDMO.Backup = New SQLDMO.Backup
            With mBackup
                .Database = cboDatabaseBackup.Text
                .Devices = mBackupDevice.Name
                ' A full database backup of the database chosen in cboDatabaseBackup, written to
                ' the device just added.
                .Action = SQLDMO_BACKUP_TYPE.SQLDMOBackup_Database
                .SQLBackup(objServer)
            End With
            If sNgonNgu = "VN" Then
                MsgBox("Hoàn tất!!!", MsgBoxStyle.Information)
            Else
                MsgBox("Completed!!!", MsgBoxStyle.Information)
            End If

        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        myProgress.Close()
    End Sub

    Private Sub btnBackupFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackupFile.Click
        With saveFile
            .Filter = "*.*|*.*"
            .ShowDialog()
            txtBackupFile.Text = .FileName
        End With
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        myThreadStart = New ThreadStart(AddressOf GetStart)
        myThread = New Thread(myThreadStart)
        myThread.Start()
        System.Threading.Thread.Sleep(0)
        Dim mDatabase As SQLDMO.Database
        Dim blnFound As Boolean = False
        ' Names are compared without regard to case; because the loop exits on a match, mDatabase
        ' still refers to that database when it is killed below.
        For Each mDatabase In objServer.Databases
            If UCase(mDatabase.Name) = UCase(txtDatabaseRestore.Text) Then
                blnFound = True
                Exit For
            End If
        Next
        If blnFound = True Then

            ' Answering No closes the progress window and stops here without restoring; a failed
            ' kill only shows its message, and the restore is still attempted.
            If MsgBox("Database " & txtDatabaseRestore.Text & " đã tồn tại.Bạn có muốn xoá không?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Try
                    objServer.KillDatabase(mDatabase.Name)
                    MsgBox("Đã xoá database " & txtDatabaseRestore.Text, MsgBoxStyle.Information)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Information)
                End Try
            Else
                myProgress.Close()
                Exit Sub
            End If
        End If
        Try
            Dim mBackupDevice As SQLDMO.BackupDevice
            ' The same device is removed and recreated as in btnBackup_Click, this time pointing
            ' at the file to restore from.
            For Each mBackupDevice In objServer.BackupDevices
                If mBackupDevice.Name = strBackupDevice Then
                    mBackupDevice.Remove()
                    Exit For
                End If
            Next
            mBackupDevice = New SQLDMO.BackupDevice
            With mBackupDevice
                .Name = strBackupDevice
                .PhysicalLocation = txtRestoreFile.Text
                .Type = SQLDMO_DEVICE_TYPE.SQLDMODevice_DiskDump
            End With
            objServer.BackupDevices.Add(mBackupDevice)

            Dim mRestore As New SQLDMO.Restore
            With mRestore
                .Database = txtDatabaseRestore.Text
                .Devices = mBackupDevice.Name
                ' The restore creates or overwrites the database named in txtDatabaseRestore, and
                ' the combo boxes are then refilled so it appears in them.
                .Action = SQLDMO_RESTORE_TYPE.SQLDMORestore_Database
                .SQLRestore(objServer)
            End With
            If sNgonNgu = "VN" Then
                MsgBox("Hoàn tất!!!", MsgBoxStyle.Information)
            Else
                MsgBox("Completed!!!", MsgBoxStyle.Information)
            End If
            DanhSachDatabase()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        myProgress.Close()
    End Sub

    Private Sub btnRestoreFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestoreFile.Click
        With openFile
            .Filter = "*.*|*.*"
            .ShowDialog()
            txtRestoreFile.Text = .FileName
        End With
    End Sub

    Private Sub btnUpdateFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateFile.Click
        With openFile
            .Filter = "*.sql|*.sql"
            .ShowDialog()
            txtUpdateFile.Text = .FileName
        End With
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        myThreadStart = New ThreadStart(AddressOf GetStart)
        myThread = New Thread(myThreadStart)
        myThread.Start()
        System.Threading.Thread.Sleep(0)
        Try
            If sNgonNgu = "VN" Then
                ' The script runs against the database chosen in cboDatabaseUpdate, and the text
                ' of osql's output file is shown in the message.
                MsgBox("Hoàn tất!Kết quả thực hiện:" & vbCr & ThucthiSQLFile(txtUpdateFile.Text, cboDatabaseUpdate.Text))
            Else
                MsgBox("Complete!" & vbCr & ThucthiSQLFile(txtUpdateFile.Text, cboDatabaseUpdate.Text))
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        myProgress.Close()
    End Sub

    Private Sub btnThoat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThoat.Click
        Me.Close()
        End
    End Sub

    Private Sub frmQuanlySolieu_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter is turned into a Tab keystroke, so the Enter key moves focus to the next control.
        If e.KeyCode = Keys.Enter Then
            e.Handled = False
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub frmQuanlySolieu_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        End
    End Sub

    ''' <summary>
    ''' Builds default file paths and a database name from the template folder, abbreviation and
    ''' year: "D:\Data", "ABC" and "2010" give "D:\Data\ABC\2010\Ketoan_ABC_2010.mdf", a matching
    ''' .ldf, and database name "Ketoan_ABC_2010".
    ''' </summary>
    Private Sub txtTenCongTyMoi_VietTat_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenCongtyMoi_VietTat.Validated
        Dim strFolder As String = txtSampleFolder.Text & "\" & txtTenCongtyMoi_VietTat.Text & "\" & cboNamLamViec.Text
        txtDataFile.Text = strFolder & "\Ketoan_" & txtTenCongtyMoi_VietTat.Text & "_" & cboNamLamViec.Text & ".mdf"
        txtDataLog.Text = strFolder & "\Ketoan_" & txtTenCongtyMoi_VietTat.Text & "_" & cboNamLamViec.Text & ".ldf"
        txtDataName.Text = "Ketoan_" & txtTenCongtyMoi_VietTat.Text & "_" & cboNamLamViec.Text
    End Sub

    Private Sub TaoBoSoLieuTuFileMdfLdf(ByVal strFileMdf As String, ByVal strFileLdf As String, ByVal strDatabaseName As String)
        ' SQLDMO takes the file list as one string, each path in square brackets and separated by
        ' a space, data file first, then log file.
        objServer.AttachDB(strDatabaseName, "[" & strFileMdf & "]" & " [" & strFileLdf & "]")
    End Sub
    ''' <summary>
    ''' Runs a SQL script through the osql command-line tool and returns the text of its output
    ''' file. The report path drops the last four characters and appends "_rpt.txt":
    ''' "C:\Upd\fix.sql" gives "C:\Upd\fix_rpt.txt". A path shorter than four characters makes
    ''' Substring throw.
    ''' </summary>
    Private Function ThucthiSQLFile(ByVal sSQLFile As String, ByVal sTenDatabase As String) As String
        Dim sFileBC As String = sSQLFile.Substring(0, sSQLFile.Length - 4) & "_rpt.txt"

        ' Server, login and password are those of the connection made from the text boxes. The
        ' target database is the one the caller names.
        Dim sCauLenh As String = "osql -S " & QuoteArg(cboServer.Text) & " -U " & QuoteArg(txtUID.Text) & " -P " & QuoteArg(txtPwd.Text) & " -d " & QuoteArg(sTenDatabase) & " -i " & QuoteArg(sSQLFile) & " -o " & QuoteArg(sFileBC)
        ' Wait is True, so this call blocks until osql has finished and the report file is
        ' complete before it is read; the console window stays hidden.
        Shell(sCauLenh, AppWinStyle.Hide, True)
        Dim sBaoCao As String
        lblKetQuaBaoCaoUpdate.Text = ""
        ' File number 1 is also used by GetSystemInfo; each opens and closes it within one call.
        FileOpen(1, sFileBC, OpenMode.Input)
        While Not EOF(1)
            ' LineInput drops line breaks, so one is put back after each line.
            sBaoCao = sBaoCao & LineInput(1) & vbCrLf
        End While
        ' Thực hiện cú pháp đóng file.
        FileClose(1)
        ' Returns Nothing when the report file is empty, because sBaoCao starts out unassigned.
        ThucthiSQLFile = sBaoCao
        'Kết thúc load
    End Function
    ''' <summary>
    ''' Removes every double quote and wraps the result in double quotes so a value with spaces
    ''' stays one osql argument: my"db becomes "mydb", and an empty value becomes "".
    ''' </summary>
    Private Function QuoteArg(ByVal sValue As String) As String
        Return """" & Replace(sValue, """", "") & """"
    End Function
    Private Sub btnXoaSoLieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoaSoLieu.Click
        myThreadStart = New ThreadStart(AddressOf GetStart)
        myThread = New Thread(myThreadStart)
        myThread.Start()
        System.Threading.Thread.Sleep(0)
        Try
            ' The progress window is already open while this confirmation is shown; answering No
            ' leaves the database in place and the list unchanged.
            If MsgBox(IIf(sNgonNgu = "VN", "Dữ liệu này sẽ không thể được khôi phục lại.Bạn chắc chắn muốn xoá dữ liệu này.", "This database could not be restored.Are you sure to delete this database?"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Remove drops the database chosen in cboDatabase from the server.
                objServer.Databases.Item(cboDatabase.Text).Remove()
                If sNgonNgu = "VN" Then
                    MsgBox("Hoàn tất!!!", MsgBoxStyle.Information)
                Else
                    MsgBox("Completed!!!", MsgBoxStyle.Information)
                End If
                DanhSachDatabase()
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        myProgress.Close()

    End Sub

    Private Sub btnSampleFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSampleFolder.Click
        myFolder.ShowDialog()
        txtSampleFolder.Text = myFolder.SelectedPath
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        myThreadStart = New ThreadStart(AddressOf GetStart)
        myThread = New Thread(myThreadStart)
        myThread.Start()
        System.Threading.Thread.Sleep(0)
        Try
            Dim mDatabase As SQLDMO.Database
            ' SHRINKDATABASE is run from master so the target database need not be the current
            ' one.
            mDatabase = objServer.Databases.Item("master")
            ' Any "]" in the name is doubled so it stays inside the bracketed identifier: "a]b"
            ' becomes "[a]]b]". The 0 is the target free-space percentage.
            mDatabase.ExecuteImmediate("DBCC SHRINKDATABASE ([" & cboDatabaseRefresh.Text.Replace("]", "]]") & "],0)")
            If sNgonNgu = "VN" Then
                MsgBox("Hoàn tất!!!", MsgBoxStyle.Information)
            Else
                MsgBox("Completed!!!", MsgBoxStyle.Information)
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
        myProgress.Close()
    End Sub

    ''' <summary>
    ''' Fills all five database combo boxes with the same server database list and selects the
    ''' database named in Config.ini in each; this runs only while connected.
    ''' </summary>
    Private Sub DanhSachDatabase()
        If blnKetNoi = True Then
            cboDatabase.Items.Clear()
            cboDatabaseBackup.Items.Clear()
            cboDatabaseRefresh.Items.Clear()
            cboDatabaseUpdate.Items.Clear()
            cboDatabaseDetach.Items.Clear()
            Dim mDatabase As SQLDMO.Database
            ' The lists are cleared before the loop, so refilling after a create, restore or
            ' delete leaves no duplicates.
            For Each mDatabase In objServer.Databases
                cboDatabase.Items.Add(mDatabase.Name)
                cboDatabaseBackup.Items.Add(mDatabase.Name)
                cboDatabaseRefresh.Items.Add(mDatabase.Name)
                cboDatabaseUpdate.Items.Add(mDatabase.Name)
                cboDatabaseDetach.Items.Add(mDatabase.Name)
            Next
            cboDatabase.Text = sDatabase
            cboDatabaseBackup.Text = sDatabase
            cboDatabaseRefresh.Text = sDatabase
            cboDatabaseUpdate.Text = sDatabase
            cboDatabaseDetach.Text = sDatabase
        End If

    End Sub

    Private Sub cboServer_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboServer.SelectedValueChanged
        ' Picking another server marks the connection as down, so the tabs stay disabled until the
        ' connect button succeeds again.
        blnKetNoi = False
        TinhTrang()
    End Sub

    Private Sub btnOpenMdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenMdf.Click
        With openFile
            .Filter = "*.mdf|*.mdf"
            .ShowDialog()
            txtMdfFile.Text = .FileName
            ' Replace ignores case and changes every ".mdf" in the path. "D:\Data\Ketoan.MDF"
            ' gives log "D:\Data\Ketoan.ldf" and database name "Ketoan".
            txtLdfFile.Text = System.Text.RegularExpressions.Regex.Replace(txtMdfFile.Text, "(?i)\.mdf", ".ldf")
            Dim str As String = System.Text.RegularExpressions.Regex.Replace(.FileName, "(?i)\.mdf", "")
            ' Splitting on both slash kinds and taking the last part leaves only the file name
            ' without its extension.
            Dim strArray() As String = str.Split(New Char() {"\"c, "/"c})
            txtAttacheddatabase.Text = strArray.GetValue(strArray.Length - 1)

        End With
    End Sub

    Private Sub btnOpenldf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenldf.Click
        With openFile
            .Filter = "*.ldf|*.ldf"
            .ShowDialog()
            txtLdfFile.Text = .FileName
        End With
    End Sub

    Private Sub btnAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttach.Click
        myThreadStart = New ThreadStart(AddressOf GetStart)
        myThread = New Thread(myThreadStart)
        myThread.Start()
        System.Threading.Thread.Sleep(0)
        Try
            ' Surrounding spaces are trimmed from all three fields before the attach.
            TaoBoSoLieuTuFileMdfLdf(txtMdfFile.Text.Trim, txtLdfFile.Text.Trim, txtAttacheddatabase.Text.Trim)
            MsgBox(mTuDien.ChuyenDoi("Hoàn tất!!!"), MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        myProgress.Close()
    End Sub


    ''' <summary>
    ''' Reads Config.ini line by line and stores each known key. A line is split at its first "=":
    ''' "Server=PC1\SQL" gives key "Server" and value "PC1\SQL". Keys match in any case, lines
    ''' without "=" such as "[Config]" and unknown keys are skipped, a repeated key keeps its last
    ''' value, and values are not trimmed.
    ''' </summary>
    Public Sub GetSystemInfo()
        Dim lineindex As Integer
        Dim sParameter, ParamValue, strLine As String

        '*** Lấy cấu hình ứng dụng từ file Config ***
        FileOpen(1, System.Windows.Forms.Application.StartupPath & "\Config.ini", OpenMode.Input)
        While Not EOF(1)
            strLine = LineInput(1) 'Đọc từng dòng trong file
            lineindex = InStr(1, strLine, "=") 'dò tìm vị trí dấu = trong đó
            If lineindex > 0 Then
                sParameter = strLine.Substring(0, lineindex - 1) 'Lấy tham số trước dấu = 
                ParamValue = strLine.Substring(lineindex) ' Lấy giá trị sau dấu bằng
                Select Case UCase(sParameter)
                    Case "SERVER"
                        sServer = ParamValue
                    Case "UID"
                        sUID = ParamValue
                    Case "PWD"
                        sPwd = ParamValue
                    Case "DATABASE"
                        sDatabase = ParamValue
                    Case "NGONNGU"
                        sNgonNgu = ParamValue
                    Case "NAMLAMVIEC"
                        ' Implicit conversion to Integer throws if the value is not a number.
                        iNamLamViec = ParamValue
                End Select
            End If
        End While
        FileClose(1) 'Đóng file Config
        '*** Hết lấy cấu hình từ file Config ***
    End Sub

    Public Sub ChangeSystemInfo()
        Dim strFile As String = System.Windows.Forms.Application.StartupPath & "\Config.ini"
        ' Deleting and recreating writes only the keys below, so any other lines in the file are
        ' lost. NgonNgu is the language read at start-up. NamLamViec is the year chosen on the form.
        File.Delete(strFile)
        Dim objStream As StreamWriter = File.CreateText(strFile)
        objStream.WriteLine("[Config]")
        objStream.WriteLine("Server=" & cboServer.Text)
        ' Stores the name of the database just created, which is the one DanhSachDatabase selects
        ' at the next start-up.
        objStream.WriteLine("Database=" & txtDataName.Text)
        objStream.WriteLine("UID=" & txtUID.Text)
        objStream.WriteLine("PWD=" & txtPwd.Text)
        objStream.WriteLine("NgonNgu=" & sNgonNgu)
        objStream.WriteLine("NamLamViec=" & cboNamLamViec.Text)
        ' Reports folder is a sibling of the startup folder, built the same way as the template
        ' folder in Load.
        objStream.WriteLine("BaoCao=" & System.IO.Directory.GetParent(System.Windows.Forms.Application.StartupPath).FullName & "\Reports")
        objStream.Flush()
        objStream.Close()
    End Sub

    Private Sub GetStart()
        ' ShowDialog blocks the worker thread until the progress form is closed, so the thread
        ' ends when the operation closes the form.
        myProgress.ShowDialog()
    End Sub

    Private Sub btnDetach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetach.Click
        myThreadStart = New ThreadStart(AddressOf GetStart)
        myThread = New Thread(myThreadStart)
        myThread.Start()
        System.Threading.Thread.Sleep(0)
        Try
            ' Detaches the database chosen in cboDatabaseDetach; its files stay on disk and can be
            ' attached again through btnAttach_Click.
            objServer.DetachDB(cboDatabaseDetach.Text, False)
            If sNgonNgu = "VN" Then
                MsgBox("Hoàn tất!!!", MsgBoxStyle.Information)
            Else
                MsgBox("Completed!!!", MsgBoxStyle.Information)
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
        myProgress.Close()
    End Sub

    ''' <summary>
    ''' The checking form gets the logon values from the text boxes and the live server connection,
    ''' but the database is the one read from Config.ini, not one chosen in a combo box.
    ''' </summary>
    Private Sub btnKiemTraSoLieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKiemTraSoLieu.Click
        Dim frmKiemTraSoLieuBangCauLenhSQL As New frmKiemTraSoLieuBangCauLenhSQL
        frmKiemTraSoLieuBangCauLenhSQL.sServer = cboServer.Text
        frmKiemTraSoLieuBangCauLenhSQL.sUserID = txtUID.Text
        frmKiemTraSoLieuBangCauLenhSQL.sPwd = txtPwd.Text
        frmKiemTraSoLieuBangCauLenhSQL.sDatabase = sDatabase
        frmKiemTraSoLieuBangCauLenhSQL.objServer = objServer
        frmKiemTraSoLieuBangCauLenhSQL.Show()

    End Sub
End Class
