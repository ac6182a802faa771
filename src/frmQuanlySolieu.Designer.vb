Partial Public Class frmQuanlySolieu

#Region " Windows Form Designer generated code "
    Friend WithEvents tabDeTach As System.Windows.Forms.TabPage
    Friend WithEvents lblKetQuaBaoCaoUpdate As System.Windows.Forms.Label
    Friend WithEvents cboDatabaseUpdate As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboDatabase As System.Windows.Forms.ComboBox
    Friend WithEvents btnAttach As System.Windows.Forms.Button
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents txtAttacheddatabase As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenldf As System.Windows.Forms.Button
    Friend WithEvents txtLdfFile As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenMdf As System.Windows.Forms.Button
    Friend WithEvents saveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtMdfFile As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDetach As System.Windows.Forms.Button
    Friend WithEvents cboDatabaseDetach As System.Windows.Forms.ComboBox
    Friend WithEvents btnKiemTraSoLieu As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnThoat As System.Windows.Forms.Button
    Friend WithEvents tabThietlapSoLieu As System.Windows.Forms.TabControl
    Friend WithEvents tabUpdate As System.Windows.Forms.TabPage
    Friend WithEvents tabAttach As System.Windows.Forms.TabPage
    Friend WithEvents tabTaoBoSoLieu As System.Windows.Forms.TabPage
    Friend WithEvents tabKetNoiSQL As System.Windows.Forms.TabPage
    Friend WithEvents cboServer As System.Windows.Forms.ComboBox
    Friend WithEvents lblPwd As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents lblRestoreFile As System.Windows.Forms.Label
    Friend WithEvents txtUID As System.Windows.Forms.TextBox
    Friend WithEvents lblMayChu As System.Windows.Forms.Label
    Friend WithEvents btnKetNoiSQL As System.Windows.Forms.Button
    Friend WithEvents txtDataFile As System.Windows.Forms.TextBox
    Friend WithEvents txtDataLog As System.Windows.Forms.TextBox
    Friend WithEvents txtDataName As System.Windows.Forms.TextBox
    Friend WithEvents btnTaoBoSoLieu As System.Windows.Forms.Button
    Friend WithEvents btnDataFile As System.Windows.Forms.Button
    Friend WithEvents btnDataLog As System.Windows.Forms.Button
    Friend WithEvents openFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtBackupFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBackupFile As System.Windows.Forms.Button
    Friend WithEvents lblDatabase3 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents txtUpdateFile As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdateFile As System.Windows.Forms.Button
    Friend WithEvents chkXoaSoLieuDemo As System.Windows.Forms.CheckBox
    Friend WithEvents tabXoaSoLieu As System.Windows.Forms.TabPage
    Friend WithEvents btnXoaSoLieu As System.Windows.Forms.Button
    Friend WithEvents tabBackup As System.Windows.Forms.TabPage
    Friend WithEvents tabRestore As System.Windows.Forms.TabPage
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents btnRestoreFile As System.Windows.Forms.Button
    Friend WithEvents txtRestoreFile As System.Windows.Forms.TextBox
    Friend WithEvents lblDatabase2 As System.Windows.Forms.Label
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDatabaseRestore As System.Windows.Forms.TextBox
    Friend WithEvents txtSampleFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnSampleFolder As System.Windows.Forms.Button
    Friend WithEvents myFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tabRefresh As System.Windows.Forms.TabPage
    Friend WithEvents cboDatabaseBackup As System.Windows.Forms.ComboBox
    Friend WithEvents cboDatabaseRefresh As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents cboNamLamViec As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseFile As System.Windows.Forms.Label
    Friend WithEvents txtTenCongtyMoi_VietTat As System.Windows.Forms.TextBox
    Friend WithEvents txtTenCongTyMoi As System.Windows.Forms.TextBox
    Friend WithEvents lblDatabase4 As System.Windows.Forms.Label
    Friend WithEvents lblBackupFile As System.Windows.Forms.Label
    Friend WithEvents lblFileSQL As System.Windows.Forms.Label
    Friend WithEvents lblNamLamViec As System.Windows.Forms.Label
    Friend WithEvents lblDataFolder As System.Windows.Forms.Label
    Friend WithEvents lblVietTat As System.Windows.Forms.Label
    Friend WithEvents lblTenCty As System.Windows.Forms.Label
    Friend WithEvents lblTenDatabase As System.Windows.Forms.Label
    Friend WithEvents lblLogFile As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmQuanlySolieu))
        Me.btnThoat = New System.Windows.Forms.Button
        Me.tabBackup = New System.Windows.Forms.TabPage
        Me.cboDatabaseBackup = New System.Windows.Forms.ComboBox
        Me.lblDatabase4 = New System.Windows.Forms.Label
        Me.lblBackupFile = New System.Windows.Forms.Label
        Me.txtBackupFile = New System.Windows.Forms.TextBox
        Me.btnBackupFile = New System.Windows.Forms.Button
        Me.btnBackup = New System.Windows.Forms.Button
        Me.tabUpdate = New System.Windows.Forms.TabPage
        Me.lblKetQuaBaoCaoUpdate = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboDatabaseUpdate = New System.Windows.Forms.ComboBox
        Me.lblFileSQL = New System.Windows.Forms.Label
        Me.txtUpdateFile = New System.Windows.Forms.TextBox
        Me.btnUpdateFile = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.tabThietlapSoLieu = New System.Windows.Forms.TabControl
        Me.tabKetNoiSQL = New System.Windows.Forms.TabPage
        Me.btnKiemTraSoLieu = New System.Windows.Forms.Button
        Me.cboServer = New System.Windows.Forms.ComboBox
        Me.btnKetNoiSQL = New System.Windows.Forms.Button
        Me.lblPwd = New System.Windows.Forms.Label
        Me.lblUser = New System.Windows.Forms.Label
        Me.txtPwd = New System.Windows.Forms.TextBox
        Me.txtUID = New System.Windows.Forms.TextBox
        Me.lblMayChu = New System.Windows.Forms.Label
        Me.tabRefresh = New System.Windows.Forms.TabPage
        Me.lblDatabase = New System.Windows.Forms.Label
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.cboDatabaseRefresh = New System.Windows.Forms.ComboBox
        Me.tabAttach = New System.Windows.Forms.TabPage
        Me.btnAttach = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAttacheddatabase = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtLdfFile = New System.Windows.Forms.TextBox
        Me.btnOpenldf = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMdfFile = New System.Windows.Forms.TextBox
        Me.btnOpenMdf = New System.Windows.Forms.Button
        Me.tabDeTach = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnDetach = New System.Windows.Forms.Button
        Me.cboDatabaseDetach = New System.Windows.Forms.ComboBox
        Me.tabTaoBoSoLieu = New System.Windows.Forms.TabPage
        Me.txtTenCongTyMoi = New System.Windows.Forms.TextBox
        Me.cboNamLamViec = New System.Windows.Forms.ComboBox
        Me.lblNamLamViec = New System.Windows.Forms.Label
        Me.lblDataFolder = New System.Windows.Forms.Label
        Me.txtSampleFolder = New System.Windows.Forms.TextBox
        Me.btnSampleFolder = New System.Windows.Forms.Button
        Me.chkXoaSoLieuDemo = New System.Windows.Forms.CheckBox
        Me.lblVietTat = New System.Windows.Forms.Label
        Me.lblTenCty = New System.Windows.Forms.Label
        Me.txtTenCongtyMoi_VietTat = New System.Windows.Forms.TextBox
        Me.btnTaoBoSoLieu = New System.Windows.Forms.Button
        Me.lblTenDatabase = New System.Windows.Forms.Label
        Me.txtDataName = New System.Windows.Forms.TextBox
        Me.lblLogFile = New System.Windows.Forms.Label
        Me.lblDatabaseFile = New System.Windows.Forms.Label
        Me.btnDataLog = New System.Windows.Forms.Button
        Me.txtDataLog = New System.Windows.Forms.TextBox
        Me.txtDataFile = New System.Windows.Forms.TextBox
        Me.btnDataFile = New System.Windows.Forms.Button
        Me.tabXoaSoLieu = New System.Windows.Forms.TabPage
        Me.lblDatabase2 = New System.Windows.Forms.Label
        Me.cboDatabase = New System.Windows.Forms.ComboBox
        Me.btnXoaSoLieu = New System.Windows.Forms.Button
        Me.tabRestore = New System.Windows.Forms.TabPage
        Me.btnRestore = New System.Windows.Forms.Button
        Me.lblDatabase3 = New System.Windows.Forms.Label
        Me.txtDatabaseRestore = New System.Windows.Forms.TextBox
        Me.btnRestoreFile = New System.Windows.Forms.Button
        Me.lblRestoreFile = New System.Windows.Forms.Label
        Me.txtRestoreFile = New System.Windows.Forms.TextBox
        Me.openFile = New System.Windows.Forms.OpenFileDialog
        Me.saveFile = New System.Windows.Forms.SaveFileDialog
        Me.myFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.Label6 = New System.Windows.Forms.Label
        Me.tabBackup.SuspendLayout()
        Me.tabUpdate.SuspendLayout()
        Me.tabThietlapSoLieu.SuspendLayout()
        Me.tabKetNoiSQL.SuspendLayout()
        Me.tabRefresh.SuspendLayout()
        Me.tabAttach.SuspendLayout()
        Me.tabDeTach.SuspendLayout()
        Me.tabTaoBoSoLieu.SuspendLayout()
        Me.tabXoaSoLieu.SuspendLayout()
        Me.tabRestore.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnThoat
        '
        Me.btnThoat.BackColor = System.Drawing.Color.Transparent
        Me.btnThoat.Image = CType(resources.GetObject("btnThoat.Image"), System.Drawing.Image)
        Me.btnThoat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnThoat.Location = New System.Drawing.Point(256, 80)
        Me.btnThoat.Name = "btnThoat"
        Me.btnThoat.Size = New System.Drawing.Size(96, 32)
        Me.btnThoat.TabIndex = 2
        Me.btnThoat.Text = "&Thoát"
        Me.btnThoat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabBackup
        '
        Me.tabBackup.BackColor = System.Drawing.Color.LightYellow
        Me.tabBackup.Controls.Add(Me.cboDatabaseBackup)
        Me.tabBackup.Controls.Add(Me.lblDatabase4)
        Me.tabBackup.Controls.Add(Me.lblBackupFile)
        Me.tabBackup.Controls.Add(Me.txtBackupFile)
        Me.tabBackup.Controls.Add(Me.btnBackupFile)
        Me.tabBackup.Controls.Add(Me.btnBackup)
        Me.tabBackup.Location = New System.Drawing.Point(4, 22)
        Me.tabBackup.Name = "tabBackup"
        Me.tabBackup.Size = New System.Drawing.Size(552, 206)
        Me.tabBackup.TabIndex = 2
        Me.tabBackup.Text = "Lưu trữ"
        '
        'cboDatabaseBackup
        '
        Me.cboDatabaseBackup.Location = New System.Drawing.Point(88, 32)
        Me.cboDatabaseBackup.Name = "cboDatabaseBackup"
        Me.cboDatabaseBackup.Size = New System.Drawing.Size(184, 21)
        Me.cboDatabaseBackup.TabIndex = 53
        '
        'lblDatabase4
        '
        Me.lblDatabase4.Location = New System.Drawing.Point(8, 32)
        Me.lblDatabase4.Name = "lblDatabase4"
        Me.lblDatabase4.Size = New System.Drawing.Size(76, 16)
        Me.lblDatabase4.TabIndex = 52
        Me.lblDatabase4.Text = "Dữ liệu:"
        Me.lblDatabase4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBackupFile
        '
        Me.lblBackupFile.Location = New System.Drawing.Point(8, 8)
        Me.lblBackupFile.Name = "lblBackupFile"
        Me.lblBackupFile.Size = New System.Drawing.Size(80, 16)
        Me.lblBackupFile.TabIndex = 49
        Me.lblBackupFile.Text = "File lưu trữ:"
        Me.lblBackupFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBackupFile
        '
        Me.txtBackupFile.Location = New System.Drawing.Point(88, 8)
        Me.txtBackupFile.Name = "txtBackupFile"
        Me.txtBackupFile.Size = New System.Drawing.Size(432, 20)
        Me.txtBackupFile.TabIndex = 11
        Me.txtBackupFile.Text = ""
        '
        'btnBackupFile
        '
        Me.btnBackupFile.BackColor = System.Drawing.Color.Transparent
        Me.btnBackupFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBackupFile.Location = New System.Drawing.Point(520, 8)
        Me.btnBackupFile.Name = "btnBackupFile"
        Me.btnBackupFile.Size = New System.Drawing.Size(24, 20)
        Me.btnBackupFile.TabIndex = 12
        Me.btnBackupFile.Text = "..."
        '
        'btnBackup
        '
        Me.btnBackup.BackColor = System.Drawing.Color.Transparent
        Me.btnBackup.Image = CType(resources.GetObject("btnBackup.Image"), System.Drawing.Image)
        Me.btnBackup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBackup.Location = New System.Drawing.Point(208, 64)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(96, 32)
        Me.btnBackup.TabIndex = 16
        Me.btnBackup.Text = "&Lưu trữ"
        '
        'tabUpdate
        '
        Me.tabUpdate.BackColor = System.Drawing.Color.LightYellow
        Me.tabUpdate.Controls.Add(Me.lblKetQuaBaoCaoUpdate)
        Me.tabUpdate.Controls.Add(Me.Label4)
        Me.tabUpdate.Controls.Add(Me.cboDatabaseUpdate)
        Me.tabUpdate.Controls.Add(Me.lblFileSQL)
        Me.tabUpdate.Controls.Add(Me.txtUpdateFile)
        Me.tabUpdate.Controls.Add(Me.btnUpdateFile)
        Me.tabUpdate.Controls.Add(Me.btnUpdate)
        Me.tabUpdate.Location = New System.Drawing.Point(4, 22)
        Me.tabUpdate.Name = "tabUpdate"
        Me.tabUpdate.Size = New System.Drawing.Size(552, 206)
        Me.tabUpdate.TabIndex = 3
        Me.tabUpdate.Text = "Update dữ liệu"
        '
        'lblKetQuaBaoCaoUpdate
        '
        Me.lblKetQuaBaoCaoUpdate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblKetQuaBaoCaoUpdate.Location = New System.Drawing.Point(8, 104)
        Me.lblKetQuaBaoCaoUpdate.Name = "lblKetQuaBaoCaoUpdate"
        Me.lblKetQuaBaoCaoUpdate.Size = New System.Drawing.Size(536, 56)
        Me.lblKetQuaBaoCaoUpdate.TabIndex = 55
        Me.lblKetQuaBaoCaoUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Dữ liệu:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDatabaseUpdate
        '
        Me.cboDatabaseUpdate.Location = New System.Drawing.Point(80, 8)
        Me.cboDatabaseUpdate.Name = "cboDatabaseUpdate"
        Me.cboDatabaseUpdate.Size = New System.Drawing.Size(256, 21)
        Me.cboDatabaseUpdate.TabIndex = 53
        '
        'lblFileSQL
        '
        Me.lblFileSQL.Location = New System.Drawing.Point(8, 32)
        Me.lblFileSQL.Name = "lblFileSQL"
        Me.lblFileSQL.Size = New System.Drawing.Size(72, 16)
        Me.lblFileSQL.TabIndex = 52
        Me.lblFileSQL.Text = "File update:"
        Me.lblFileSQL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUpdateFile
        '
        Me.txtUpdateFile.Location = New System.Drawing.Point(80, 32)
        Me.txtUpdateFile.Name = "txtUpdateFile"
        Me.txtUpdateFile.Size = New System.Drawing.Size(440, 20)
        Me.txtUpdateFile.TabIndex = 18
        Me.txtUpdateFile.Text = ""
        '
        'btnUpdateFile
        '
        Me.btnUpdateFile.BackColor = System.Drawing.Color.Transparent
        Me.btnUpdateFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdateFile.Location = New System.Drawing.Point(520, 32)
        Me.btnUpdateFile.Name = "btnUpdateFile"
        Me.btnUpdateFile.Size = New System.Drawing.Size(24, 20)
        Me.btnUpdateFile.TabIndex = 19
        Me.btnUpdateFile.Text = "..."
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.Transparent
        Me.btnUpdate.Image = CType(resources.GetObject("btnUpdate.Image"), System.Drawing.Image)
        Me.btnUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdate.Location = New System.Drawing.Point(232, 72)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(96, 32)
        Me.btnUpdate.TabIndex = 20
        Me.btnUpdate.Text = "&Thực thi"
        '
        'tabThietlapSoLieu
        '
        Me.tabThietlapSoLieu.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabThietlapSoLieu.Controls.Add(Me.tabKetNoiSQL)
        Me.tabThietlapSoLieu.Controls.Add(Me.tabRefresh)
        Me.tabThietlapSoLieu.Controls.Add(Me.tabAttach)
        Me.tabThietlapSoLieu.Controls.Add(Me.tabDeTach)
        Me.tabThietlapSoLieu.Controls.Add(Me.tabTaoBoSoLieu)
        Me.tabThietlapSoLieu.Controls.Add(Me.tabUpdate)
        Me.tabThietlapSoLieu.Controls.Add(Me.tabBackup)
        Me.tabThietlapSoLieu.Controls.Add(Me.tabXoaSoLieu)
        Me.tabThietlapSoLieu.Controls.Add(Me.tabRestore)
        Me.tabThietlapSoLieu.ItemSize = New System.Drawing.Size(82, 18)
        Me.tabThietlapSoLieu.Location = New System.Drawing.Point(0, 40)
        Me.tabThietlapSoLieu.Name = "tabThietlapSoLieu"
        Me.tabThietlapSoLieu.SelectedIndex = 0
        Me.tabThietlapSoLieu.Size = New System.Drawing.Size(560, 232)
        Me.tabThietlapSoLieu.TabIndex = 0
        '
        'tabKetNoiSQL
        '
        Me.tabKetNoiSQL.BackColor = System.Drawing.Color.LightYellow
        Me.tabKetNoiSQL.Controls.Add(Me.btnKiemTraSoLieu)
        Me.tabKetNoiSQL.Controls.Add(Me.cboServer)
        Me.tabKetNoiSQL.Controls.Add(Me.btnKetNoiSQL)
        Me.tabKetNoiSQL.Controls.Add(Me.lblPwd)
        Me.tabKetNoiSQL.Controls.Add(Me.lblUser)
        Me.tabKetNoiSQL.Controls.Add(Me.txtPwd)
        Me.tabKetNoiSQL.Controls.Add(Me.txtUID)
        Me.tabKetNoiSQL.Controls.Add(Me.lblMayChu)
        Me.tabKetNoiSQL.Controls.Add(Me.btnThoat)
        Me.tabKetNoiSQL.Location = New System.Drawing.Point(4, 22)
        Me.tabKetNoiSQL.Name = "tabKetNoiSQL"
        Me.tabKetNoiSQL.Size = New System.Drawing.Size(552, 206)
        Me.tabKetNoiSQL.TabIndex = 5
        Me.tabKetNoiSQL.Text = "Kết nối SQL Server"
        '
        'btnKiemTraSoLieu
        '
        Me.btnKiemTraSoLieu.BackColor = System.Drawing.Color.Transparent
        Me.btnKiemTraSoLieu.Enabled = False
        Me.btnKiemTraSoLieu.Image = CType(resources.GetObject("btnKiemTraSoLieu.Image"), System.Drawing.Image)
        Me.btnKiemTraSoLieu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnKiemTraSoLieu.Location = New System.Drawing.Point(352, 80)
        Me.btnKiemTraSoLieu.Name = "btnKiemTraSoLieu"
        Me.btnKiemTraSoLieu.Size = New System.Drawing.Size(112, 32)
        Me.btnKiemTraSoLieu.TabIndex = 43
        Me.btnKiemTraSoLieu.Text = "Kiểm tra &số liệu"
        Me.btnKiemTraSoLieu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboServer
        '
        Me.cboServer.Location = New System.Drawing.Point(136, 8)
        Me.cboServer.Name = "cboServer"
        Me.cboServer.Size = New System.Drawing.Size(176, 21)
        Me.cboServer.TabIndex = 42
        '
        'btnKetNoiSQL
        '
        Me.btnKetNoiSQL.BackColor = System.Drawing.Color.Transparent
        Me.btnKetNoiSQL.Image = CType(resources.GetObject("btnKetNoiSQL.Image"), System.Drawing.Image)
        Me.btnKetNoiSQL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnKetNoiSQL.Location = New System.Drawing.Point(128, 80)
        Me.btnKetNoiSQL.Name = "btnKetNoiSQL"
        Me.btnKetNoiSQL.Size = New System.Drawing.Size(128, 32)
        Me.btnKetNoiSQL.TabIndex = 1
        Me.btnKetNoiSQL.Text = "&Kết nối SQL Server"
        Me.btnKetNoiSQL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPwd
        '
        Me.lblPwd.Location = New System.Drawing.Point(224, 32)
        Me.lblPwd.Name = "lblPwd"
        Me.lblPwd.Size = New System.Drawing.Size(128, 16)
        Me.lblPwd.TabIndex = 41
        Me.lblPwd.Text = "Mật khẩu SQL Server:"
        Me.lblPwd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUser
        '
        Me.lblUser.Location = New System.Drawing.Point(8, 32)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(128, 23)
        Me.lblUser.TabIndex = 40
        Me.lblUser.Text = "Người dùng SQL Server:"
        Me.lblUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPwd
        '
        Me.txtPwd.Location = New System.Drawing.Point(360, 32)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.Size = New System.Drawing.Size(96, 20)
        Me.txtPwd.TabIndex = 0
        Me.txtPwd.Text = ""
        '
        'txtUID
        '
        Me.txtUID.Location = New System.Drawing.Point(136, 32)
        Me.txtUID.Name = "txtUID"
        Me.txtUID.Size = New System.Drawing.Size(80, 20)
        Me.txtUID.TabIndex = 4
        Me.txtUID.Text = ""
        '
        'lblMayChu
        '
        Me.lblMayChu.Location = New System.Drawing.Point(72, 8)
        Me.lblMayChu.Name = "lblMayChu"
        Me.lblMayChu.Size = New System.Drawing.Size(64, 23)
        Me.lblMayChu.TabIndex = 39
        Me.lblMayChu.Text = "Máy chủ:"
        Me.lblMayChu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabRefresh
        '
        Me.tabRefresh.BackColor = System.Drawing.Color.LightYellow
        Me.tabRefresh.Controls.Add(Me.lblDatabase)
        Me.tabRefresh.Controls.Add(Me.btnRefresh)
        Me.tabRefresh.Controls.Add(Me.cboDatabaseRefresh)
        Me.tabRefresh.Location = New System.Drawing.Point(4, 22)
        Me.tabRefresh.Name = "tabRefresh"
        Me.tabRefresh.Size = New System.Drawing.Size(552, 206)
        Me.tabRefresh.TabIndex = 8
        Me.tabRefresh.Text = "Dọn dẹp dữ liệu"
        '
        'lblDatabase
        '
        Me.lblDatabase.Location = New System.Drawing.Point(112, 48)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(76, 16)
        Me.lblDatabase.TabIndex = 56
        Me.lblDatabase.Text = "Dữ liệu"
        Me.lblDatabase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(240, 80)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(96, 32)
        Me.btnRefresh.TabIndex = 55
        Me.btnRefresh.Text = "&Dọn dẹp"
        '
        'cboDatabaseRefresh
        '
        Me.cboDatabaseRefresh.Location = New System.Drawing.Point(192, 48)
        Me.cboDatabaseRefresh.Name = "cboDatabaseRefresh"
        Me.cboDatabaseRefresh.Size = New System.Drawing.Size(184, 21)
        Me.cboDatabaseRefresh.TabIndex = 54
        '
        'tabAttach
        '
        Me.tabAttach.BackColor = System.Drawing.Color.LightYellow
        Me.tabAttach.Controls.Add(Me.btnAttach)
        Me.tabAttach.Controls.Add(Me.Label3)
        Me.tabAttach.Controls.Add(Me.txtAttacheddatabase)
        Me.tabAttach.Controls.Add(Me.Label2)
        Me.tabAttach.Controls.Add(Me.txtLdfFile)
        Me.tabAttach.Controls.Add(Me.btnOpenldf)
        Me.tabAttach.Controls.Add(Me.Label1)
        Me.tabAttach.Controls.Add(Me.txtMdfFile)
        Me.tabAttach.Controls.Add(Me.btnOpenMdf)
        Me.tabAttach.Location = New System.Drawing.Point(4, 22)
        Me.tabAttach.Name = "tabAttach"
        Me.tabAttach.Size = New System.Drawing.Size(552, 206)
        Me.tabAttach.TabIndex = 9
        Me.tabAttach.Text = "Attach dữ liệu"
        '
        'btnAttach
        '
        Me.btnAttach.BackColor = System.Drawing.Color.Transparent
        Me.btnAttach.Image = CType(resources.GetObject("btnAttach.Image"), System.Drawing.Image)
        Me.btnAttach.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAttach.Location = New System.Drawing.Point(216, 88)
        Me.btnAttach.Name = "btnAttach"
        Me.btnAttach.Size = New System.Drawing.Size(112, 32)
        Me.btnAttach.TabIndex = 62
        Me.btnAttach.Text = "&Attach"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Tên dữ liệu:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAttacheddatabase
        '
        Me.txtAttacheddatabase.Location = New System.Drawing.Point(88, 56)
        Me.txtAttacheddatabase.Name = "txtAttacheddatabase"
        Me.txtAttacheddatabase.Size = New System.Drawing.Size(216, 20)
        Me.txtAttacheddatabase.TabIndex = 60
        Me.txtAttacheddatabase.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "File .ldf:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLdfFile
        '
        Me.txtLdfFile.Location = New System.Drawing.Point(88, 32)
        Me.txtLdfFile.Name = "txtLdfFile"
        Me.txtLdfFile.Size = New System.Drawing.Size(432, 20)
        Me.txtLdfFile.TabIndex = 53
        Me.txtLdfFile.Text = ""
        '
        'btnOpenldf
        '
        Me.btnOpenldf.BackColor = System.Drawing.Color.Transparent
        Me.btnOpenldf.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenldf.Location = New System.Drawing.Point(520, 32)
        Me.btnOpenldf.Name = "btnOpenldf"
        Me.btnOpenldf.Size = New System.Drawing.Size(24, 20)
        Me.btnOpenldf.TabIndex = 54
        Me.btnOpenldf.Text = "..."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "File .mdf:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMdfFile
        '
        Me.txtMdfFile.Location = New System.Drawing.Point(88, 8)
        Me.txtMdfFile.Name = "txtMdfFile"
        Me.txtMdfFile.Size = New System.Drawing.Size(432, 20)
        Me.txtMdfFile.TabIndex = 50
        Me.txtMdfFile.Text = ""
        '
        'btnOpenMdf
        '
        Me.btnOpenMdf.BackColor = System.Drawing.Color.Transparent
        Me.btnOpenMdf.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenMdf.Location = New System.Drawing.Point(520, 8)
        Me.btnOpenMdf.Name = "btnOpenMdf"
        Me.btnOpenMdf.Size = New System.Drawing.Size(24, 20)
        Me.btnOpenMdf.TabIndex = 51
        Me.btnOpenMdf.Text = "..."
        '
        'tabDeTach
        '
        Me.tabDeTach.BackColor = System.Drawing.Color.LightYellow
        Me.tabDeTach.Controls.Add(Me.Label5)
        Me.tabDeTach.Controls.Add(Me.btnDetach)
        Me.tabDeTach.Controls.Add(Me.cboDatabaseDetach)
        Me.tabDeTach.Location = New System.Drawing.Point(4, 22)
        Me.tabDeTach.Name = "tabDeTach"
        Me.tabDeTach.Size = New System.Drawing.Size(552, 206)
        Me.tabDeTach.TabIndex = 10
        Me.tabDeTach.Text = "Detach"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(144, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 16)
        Me.Label5.TabIndex = 59
        Me.Label5.Text = "Dữ liệu"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDetach
        '
        Me.btnDetach.BackColor = System.Drawing.Color.Transparent
        Me.btnDetach.Image = CType(resources.GetObject("btnDetach.Image"), System.Drawing.Image)
        Me.btnDetach.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDetach.Location = New System.Drawing.Point(272, 103)
        Me.btnDetach.Name = "btnDetach"
        Me.btnDetach.Size = New System.Drawing.Size(96, 32)
        Me.btnDetach.TabIndex = 58
        Me.btnDetach.Text = "&Detach"
        '
        'cboDatabaseDetach
        '
        Me.cboDatabaseDetach.Location = New System.Drawing.Point(224, 71)
        Me.cboDatabaseDetach.Name = "cboDatabaseDetach"
        Me.cboDatabaseDetach.Size = New System.Drawing.Size(184, 21)
        Me.cboDatabaseDetach.TabIndex = 57
        '
        'tabTaoBoSoLieu
        '
        Me.tabTaoBoSoLieu.BackColor = System.Drawing.Color.LightYellow
        Me.tabTaoBoSoLieu.Controls.Add(Me.txtTenCongTyMoi)
        Me.tabTaoBoSoLieu.Controls.Add(Me.cboNamLamViec)
        Me.tabTaoBoSoLieu.Controls.Add(Me.lblNamLamViec)
        Me.tabTaoBoSoLieu.Controls.Add(Me.lblDataFolder)
        Me.tabTaoBoSoLieu.Controls.Add(Me.txtSampleFolder)
        Me.tabTaoBoSoLieu.Controls.Add(Me.btnSampleFolder)
        Me.tabTaoBoSoLieu.Controls.Add(Me.chkXoaSoLieuDemo)
        Me.tabTaoBoSoLieu.Controls.Add(Me.lblVietTat)
        Me.tabTaoBoSoLieu.Controls.Add(Me.lblTenCty)
        Me.tabTaoBoSoLieu.Controls.Add(Me.txtTenCongtyMoi_VietTat)
        Me.tabTaoBoSoLieu.Controls.Add(Me.btnTaoBoSoLieu)
        Me.tabTaoBoSoLieu.Controls.Add(Me.lblTenDatabase)
        Me.tabTaoBoSoLieu.Controls.Add(Me.txtDataName)
        Me.tabTaoBoSoLieu.Controls.Add(Me.lblLogFile)
        Me.tabTaoBoSoLieu.Controls.Add(Me.lblDatabaseFile)
        Me.tabTaoBoSoLieu.Controls.Add(Me.btnDataLog)
        Me.tabTaoBoSoLieu.Controls.Add(Me.txtDataLog)
        Me.tabTaoBoSoLieu.Controls.Add(Me.txtDataFile)
        Me.tabTaoBoSoLieu.Controls.Add(Me.btnDataFile)
        Me.tabTaoBoSoLieu.Location = New System.Drawing.Point(4, 22)
        Me.tabTaoBoSoLieu.Name = "tabTaoBoSoLieu"
        Me.tabTaoBoSoLieu.Size = New System.Drawing.Size(552, 206)
        Me.tabTaoBoSoLieu.TabIndex = 4
        Me.tabTaoBoSoLieu.Text = "Tạo bộ số liệu"
        '
        'txtTenCongTyMoi
        '
        Me.txtTenCongTyMoi.Location = New System.Drawing.Point(96, 32)
        Me.txtTenCongTyMoi.Name = "txtTenCongTyMoi"
        Me.txtTenCongTyMoi.Size = New System.Drawing.Size(424, 20)
        Me.txtTenCongTyMoi.TabIndex = 2
        Me.txtTenCongTyMoi.Text = ""
        '
        'cboNamLamViec
        '
        Me.cboNamLamViec.Items.AddRange(New Object() {"2003", "2004", "2005", "2006", "2007", "2008", "2009", "2010", "2011", "2012", "2013", "2014", "2015", "2016", "2017", "2018", "2019", "2020"})
        Me.cboNamLamViec.Location = New System.Drawing.Point(256, 56)
        Me.cboNamLamViec.Name = "cboNamLamViec"
        Me.cboNamLamViec.Size = New System.Drawing.Size(56, 21)
        Me.cboNamLamViec.TabIndex = 4
        '
        'lblNamLamViec
        '
        Me.lblNamLamViec.BackColor = System.Drawing.Color.Transparent
        Me.lblNamLamViec.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNamLamViec.ForeColor = System.Drawing.Color.Maroon
        Me.lblNamLamViec.Location = New System.Drawing.Point(160, 56)
        Me.lblNamLamViec.Name = "lblNamLamViec"
        Me.lblNamLamViec.Size = New System.Drawing.Size(96, 24)
        Me.lblNamLamViec.TabIndex = 242
        Me.lblNamLamViec.Text = "Năm làm việc:"
        Me.lblNamLamViec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataFolder
        '
        Me.lblDataFolder.Location = New System.Drawing.Point(-8, 8)
        Me.lblDataFolder.Name = "lblDataFolder"
        Me.lblDataFolder.Size = New System.Drawing.Size(104, 16)
        Me.lblDataFolder.TabIndex = 56
        Me.lblDataFolder.Text = "Dữ liệu mẫu:"
        Me.lblDataFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSampleFolder
        '
        Me.txtSampleFolder.Location = New System.Drawing.Point(96, 8)
        Me.txtSampleFolder.Name = "txtSampleFolder"
        Me.txtSampleFolder.Size = New System.Drawing.Size(424, 20)
        Me.txtSampleFolder.TabIndex = 1
        Me.txtSampleFolder.Text = ""
        '
        'btnSampleFolder
        '
        Me.btnSampleFolder.BackColor = System.Drawing.Color.Transparent
        Me.btnSampleFolder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSampleFolder.Location = New System.Drawing.Point(520, 8)
        Me.btnSampleFolder.Name = "btnSampleFolder"
        Me.btnSampleFolder.Size = New System.Drawing.Size(24, 20)
        Me.btnSampleFolder.TabIndex = 2
        Me.btnSampleFolder.Text = "..."
        '
        'chkXoaSoLieuDemo
        '
        Me.chkXoaSoLieuDemo.Checked = True
        Me.chkXoaSoLieuDemo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkXoaSoLieuDemo.Location = New System.Drawing.Point(320, 128)
        Me.chkXoaSoLieuDemo.Name = "chkXoaSoLieuDemo"
        Me.chkXoaSoLieuDemo.Size = New System.Drawing.Size(176, 16)
        Me.chkXoaSoLieuDemo.TabIndex = 9
        Me.chkXoaSoLieuDemo.Text = "Xoá dữ liệu demo"
        '
        'lblVietTat
        '
        Me.lblVietTat.BackColor = System.Drawing.Color.LightYellow
        Me.lblVietTat.Location = New System.Drawing.Point(32, 56)
        Me.lblVietTat.Name = "lblVietTat"
        Me.lblVietTat.Size = New System.Drawing.Size(64, 16)
        Me.lblVietTat.TabIndex = 52
        Me.lblVietTat.Text = "Viết tắt:"
        Me.lblVietTat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTenCty
        '
        Me.lblTenCty.Location = New System.Drawing.Point(0, 32)
        Me.lblTenCty.Name = "lblTenCty"
        Me.lblTenCty.Size = New System.Drawing.Size(96, 16)
        Me.lblTenCty.TabIndex = 51
        Me.lblTenCty.Text = "Tên công ty:"
        Me.lblTenCty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTenCongtyMoi_VietTat
        '
        Me.txtTenCongtyMoi_VietTat.Location = New System.Drawing.Point(96, 56)
        Me.txtTenCongtyMoi_VietTat.Name = "txtTenCongtyMoi_VietTat"
        Me.txtTenCongtyMoi_VietTat.Size = New System.Drawing.Size(56, 20)
        Me.txtTenCongtyMoi_VietTat.TabIndex = 3
        Me.txtTenCongtyMoi_VietTat.Text = ""
        '
        'btnTaoBoSoLieu
        '
        Me.btnTaoBoSoLieu.BackColor = System.Drawing.Color.Transparent
        Me.btnTaoBoSoLieu.Image = CType(resources.GetObject("btnTaoBoSoLieu.Image"), System.Drawing.Image)
        Me.btnTaoBoSoLieu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTaoBoSoLieu.Location = New System.Drawing.Point(208, 160)
        Me.btnTaoBoSoLieu.Name = "btnTaoBoSoLieu"
        Me.btnTaoBoSoLieu.Size = New System.Drawing.Size(120, 32)
        Me.btnTaoBoSoLieu.TabIndex = 8
        Me.btnTaoBoSoLieu.Text = "Tạo &database"
        Me.btnTaoBoSoLieu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTenDatabase
        '
        Me.lblTenDatabase.Location = New System.Drawing.Point(0, 128)
        Me.lblTenDatabase.Name = "lblTenDatabase"
        Me.lblTenDatabase.Size = New System.Drawing.Size(88, 16)
        Me.lblTenDatabase.TabIndex = 49
        Me.lblTenDatabase.Text = "Tên database:"
        Me.lblTenDatabase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDataName
        '
        Me.txtDataName.Location = New System.Drawing.Point(96, 128)
        Me.txtDataName.Name = "txtDataName"
        Me.txtDataName.Size = New System.Drawing.Size(216, 20)
        Me.txtDataName.TabIndex = 7
        Me.txtDataName.Text = ""
        '
        'lblLogFile
        '
        Me.lblLogFile.Location = New System.Drawing.Point(16, 104)
        Me.lblLogFile.Name = "lblLogFile"
        Me.lblLogFile.Size = New System.Drawing.Size(76, 16)
        Me.lblLogFile.TabIndex = 47
        Me.lblLogFile.Text = "File log:"
        Me.lblLogFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDatabaseFile
        '
        Me.lblDatabaseFile.Location = New System.Drawing.Point(16, 80)
        Me.lblDatabaseFile.Name = "lblDatabaseFile"
        Me.lblDatabaseFile.Size = New System.Drawing.Size(80, 16)
        Me.lblDatabaseFile.TabIndex = 46
        Me.lblDatabaseFile.Text = "File dữ liệu:"
        Me.lblDatabaseFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDataLog
        '
        Me.btnDataLog.BackColor = System.Drawing.Color.Transparent
        Me.btnDataLog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDataLog.Location = New System.Drawing.Point(520, 104)
        Me.btnDataLog.Name = "btnDataLog"
        Me.btnDataLog.Size = New System.Drawing.Size(24, 20)
        Me.btnDataLog.TabIndex = 7
        Me.btnDataLog.Text = "..."
        '
        'txtDataLog
        '
        Me.txtDataLog.Location = New System.Drawing.Point(96, 104)
        Me.txtDataLog.Name = "txtDataLog"
        Me.txtDataLog.Size = New System.Drawing.Size(424, 20)
        Me.txtDataLog.TabIndex = 6
        Me.txtDataLog.Text = ""
        '
        'txtDataFile
        '
        Me.txtDataFile.Location = New System.Drawing.Point(96, 80)
        Me.txtDataFile.Name = "txtDataFile"
        Me.txtDataFile.Size = New System.Drawing.Size(424, 20)
        Me.txtDataFile.TabIndex = 5
        Me.txtDataFile.Text = ""
        '
        'btnDataFile
        '
        Me.btnDataFile.BackColor = System.Drawing.Color.Transparent
        Me.btnDataFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDataFile.Location = New System.Drawing.Point(520, 80)
        Me.btnDataFile.Name = "btnDataFile"
        Me.btnDataFile.Size = New System.Drawing.Size(24, 20)
        Me.btnDataFile.TabIndex = 5
        Me.btnDataFile.Text = "..."
        '
        'tabXoaSoLieu
        '
        Me.tabXoaSoLieu.BackColor = System.Drawing.Color.LightYellow
        Me.tabXoaSoLieu.Controls.Add(Me.lblDatabase2)
        Me.tabXoaSoLieu.Controls.Add(Me.cboDatabase)
        Me.tabXoaSoLieu.Controls.Add(Me.btnXoaSoLieu)
        Me.tabXoaSoLieu.Location = New System.Drawing.Point(4, 22)
        Me.tabXoaSoLieu.Name = "tabXoaSoLieu"
        Me.tabXoaSoLieu.Size = New System.Drawing.Size(552, 206)
        Me.tabXoaSoLieu.TabIndex = 6
        Me.tabXoaSoLieu.Text = "Xoá dữ liệu"
        '
        'lblDatabase2
        '
        Me.lblDatabase2.Location = New System.Drawing.Point(80, 16)
        Me.lblDatabase2.Name = "lblDatabase2"
        Me.lblDatabase2.Size = New System.Drawing.Size(80, 16)
        Me.lblDatabase2.TabIndex = 50
        Me.lblDatabase2.Text = "Dữ liệu:"
        Me.lblDatabase2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDatabase
        '
        Me.cboDatabase.Location = New System.Drawing.Point(168, 16)
        Me.cboDatabase.Name = "cboDatabase"
        Me.cboDatabase.Size = New System.Drawing.Size(256, 21)
        Me.cboDatabase.TabIndex = 22
        '
        'btnXoaSoLieu
        '
        Me.btnXoaSoLieu.BackColor = System.Drawing.Color.Transparent
        Me.btnXoaSoLieu.Image = CType(resources.GetObject("btnXoaSoLieu.Image"), System.Drawing.Image)
        Me.btnXoaSoLieu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnXoaSoLieu.Location = New System.Drawing.Point(216, 64)
        Me.btnXoaSoLieu.Name = "btnXoaSoLieu"
        Me.btnXoaSoLieu.Size = New System.Drawing.Size(136, 32)
        Me.btnXoaSoLieu.TabIndex = 21
        Me.btnXoaSoLieu.Text = "&Xoá"
        '
        'tabRestore
        '
        Me.tabRestore.BackColor = System.Drawing.Color.LightYellow
        Me.tabRestore.Controls.Add(Me.btnRestore)
        Me.tabRestore.Controls.Add(Me.lblDatabase3)
        Me.tabRestore.Controls.Add(Me.txtDatabaseRestore)
        Me.tabRestore.Controls.Add(Me.btnRestoreFile)
        Me.tabRestore.Controls.Add(Me.lblRestoreFile)
        Me.tabRestore.Controls.Add(Me.txtRestoreFile)
        Me.tabRestore.Location = New System.Drawing.Point(4, 22)
        Me.tabRestore.Name = "tabRestore"
        Me.tabRestore.Size = New System.Drawing.Size(552, 206)
        Me.tabRestore.TabIndex = 7
        Me.tabRestore.Text = "Khôi phục dữ liệu"
        '
        'btnRestore
        '
        Me.btnRestore.BackColor = System.Drawing.Color.Transparent
        Me.btnRestore.Image = CType(resources.GetObject("btnRestore.Image"), System.Drawing.Image)
        Me.btnRestore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRestore.Location = New System.Drawing.Point(224, 64)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(112, 32)
        Me.btnRestore.TabIndex = 60
        Me.btnRestore.Text = "&Khôi phục"
        '
        'lblDatabase3
        '
        Me.lblDatabase3.Location = New System.Drawing.Point(8, 32)
        Me.lblDatabase3.Name = "lblDatabase3"
        Me.lblDatabase3.Size = New System.Drawing.Size(104, 16)
        Me.lblDatabase3.TabIndex = 59
        Me.lblDatabase3.Text = "Tên dữ liệu:"
        Me.lblDatabase3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDatabaseRestore
        '
        Me.txtDatabaseRestore.Location = New System.Drawing.Point(120, 32)
        Me.txtDatabaseRestore.Name = "txtDatabaseRestore"
        Me.txtDatabaseRestore.Size = New System.Drawing.Size(216, 20)
        Me.txtDatabaseRestore.TabIndex = 58
        Me.txtDatabaseRestore.Text = ""
        '
        'btnRestoreFile
        '
        Me.btnRestoreFile.BackColor = System.Drawing.Color.Transparent
        Me.btnRestoreFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRestoreFile.Location = New System.Drawing.Point(520, 8)
        Me.btnRestoreFile.Name = "btnRestoreFile"
        Me.btnRestoreFile.Size = New System.Drawing.Size(24, 20)
        Me.btnRestoreFile.TabIndex = 56
        Me.btnRestoreFile.Text = "..."
        '
        'lblRestoreFile
        '
        Me.lblRestoreFile.Location = New System.Drawing.Point(8, 8)
        Me.lblRestoreFile.Name = "lblRestoreFile"
        Me.lblRestoreFile.Size = New System.Drawing.Size(104, 16)
        Me.lblRestoreFile.TabIndex = 57
        Me.lblRestoreFile.Text = "File khôi phục:"
        Me.lblRestoreFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRestoreFile
        '
        Me.txtRestoreFile.Location = New System.Drawing.Point(120, 8)
        Me.txtRestoreFile.Name = "txtRestoreFile"
        Me.txtRestoreFile.Size = New System.Drawing.Size(400, 20)
        Me.txtRestoreFile.TabIndex = 55
        Me.txtRestoreFile.Text = ""
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(560, 40)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "QUẢN TRỊ DỮ LIỆU"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmQuanlySolieu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.ClientSize = New System.Drawing.Size(560, 279)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tabThietlapSoLieu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmQuanlySolieu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quản lý cơ sở dữ liệu"
        Me.tabBackup.ResumeLayout(False)
        Me.tabUpdate.ResumeLayout(False)
        Me.tabThietlapSoLieu.ResumeLayout(False)
        Me.tabKetNoiSQL.ResumeLayout(False)
        Me.tabRefresh.ResumeLayout(False)
        Me.tabAttach.ResumeLayout(False)
        Me.tabDeTach.ResumeLayout(False)
        Me.tabTaoBoSoLieu.ResumeLayout(False)
        Me.tabXoaSoLieu.ResumeLayout(False)
        Me.tabRestore.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
