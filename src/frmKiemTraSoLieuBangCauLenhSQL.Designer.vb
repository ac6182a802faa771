Partial Public Class frmKiemTraSoLieuBangCauLenhSQL
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents myGrid As GeneralObject.TVDataGrid
    Friend WithEvents saveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnXem As GeneralObject.TVButton
    Friend WithEvents txtSQL As GeneralObject.TVTextBox
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents cboDatabase As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmKiemTraSoLieuBangCauLenhSQL))
        Me.myGrid = New GeneralObject.TVDataGrid
        Me.saveFile = New System.Windows.Forms.SaveFileDialog
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnXem = New GeneralObject.TVButton
        Me.txtSQL = New GeneralObject.TVTextBox
        Me.lblDatabase = New System.Windows.Forms.Label
        Me.cboDatabase = New System.Windows.Forms.ComboBox
        CType(Me.myGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'myGrid
        '
        Me.myGrid.AlternatingBackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.myGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.myGrid.BackgroundColor = System.Drawing.Color.White
        Me.myGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.myGrid.CaptionBackColor = System.Drawing.SystemColors.Desktop
        Me.myGrid.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.myGrid.CaptionText = "Kết quả"
        Me.myGrid.DataMember = ""
        Me.myGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.myGrid.Location = New System.Drawing.Point(0, 128)
        Me.myGrid.Name = "myGrid"
        Me.myGrid.RowHeadersVisible = False
        Me.myGrid.RowHeaderWidth = 40
        Me.myGrid.Size = New System.Drawing.Size(688, 320)
        Me.myGrid.TabIndex = 2
        Me.myGrid.TuDongChinhCot = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 18)
        Me.Label7.TabIndex = 306
        Me.Label7.Text = "Câu lệnh:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnXem
        '
        Me.btnXem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnXem.BackColor = System.Drawing.Color.FloralWhite
        Me.btnXem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnXem.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnXem.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnXem.Image = CType(resources.GetObject("btnXem.Image"), System.Drawing.Image)
        Me.btnXem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnXem.Location = New System.Drawing.Point(592, 32)
        Me.btnXem.Name = "btnXem"
        Me.btnXem.Size = New System.Drawing.Size(88, 88)
        Me.btnXem.TabIndex = 1
        Me.btnXem.Text = "&Xem dữ liệu"
        Me.btnXem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSQL
        '
        Me.txtSQL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSQL.Editable = True
        Me.txtSQL.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txtSQL.ForeColor = System.Drawing.Color.Black
        Me.txtSQL.Location = New System.Drawing.Point(72, 32)
        Me.txtSQL.Multiline = True
        Me.txtSQL.Name = "txtSQL"
        Me.txtSQL.Size = New System.Drawing.Size(512, 88)
        Me.txtSQL.TabIndex = 0
        Me.txtSQL.Text = ""
        '
        'lblDatabase
        '
        Me.lblDatabase.Location = New System.Drawing.Point(0, 8)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(64, 16)
        Me.lblDatabase.TabIndex = 308
        Me.lblDatabase.Text = "Dữ liệu"
        Me.lblDatabase.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboDatabase
        '
        Me.cboDatabase.Location = New System.Drawing.Point(72, 8)
        Me.cboDatabase.Name = "cboDatabase"
        Me.cboDatabase.Size = New System.Drawing.Size(144, 21)
        Me.cboDatabase.TabIndex = 307
        '
        'frmKiemTraSoLieuBangCauLenhSQL
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(688, 445)
        Me.Controls.Add(Me.lblDatabase)
        Me.Controls.Add(Me.cboDatabase)
        Me.Controls.Add(Me.txtSQL)
        Me.Controls.Add(Me.btnXem)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.myGrid)
        Me.Name = "frmKiemTraSoLieuBangCauLenhSQL"
        Me.Text = "Kiểm tra dữ liệu"
        CType(Me.myGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
