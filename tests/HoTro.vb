Imports System.Reflection
Imports Npgsql

''' <summary>
''' Mở form chính như chương trình, trả lời các hộp thoại thay người dùng và đọc máy chủ.
''' </summary>
Public Module HoTro
    ''' <summary>Các thông báo đã hiện, theo thứ tự.</summary>
    Public ThongBao As New List(Of String)
    ''' <summary>Với mỗi thông báo: cửa sổ tiến trình có đang hiện và thanh của nó có chạy không.</summary>
    Public TienTrinhChay As New List(Of Boolean)
    ''' <summary>Câu trả lời cho các hộp Yes/No; hộp khác được bấm OK.</summary>
    Public TraLoi As New Queue(Of DialogResult)
    ''' <summary>File mà hộp chọn file sẽ chọn.</summary>
    Public FileChon As String
    Public ReadOnly ThuMucChay As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly ThuMucMau As String = Path.GetFullPath(Path.Combine(ThuMucChay, "..", "..", "src", "Database"))
    Public ReadOnly ConfigGoc As String = File.ReadAllText(Path.Combine(ThuMucMau, "..", "Config.ini"))
    Private WithEvents mTimer As Timer
    Private mHopDangCho As Form
    Private iViTri As Integer

    Public Function MoForm(Optional ByVal sConfig As String = Nothing) As frmQuanlySolieu
        File.WriteAllText(Path.Combine(ThuMucChay, "Config.ini"), If(sConfig, ConfigGoc))
        ThongBao.Clear()
        TienTrinhChay.Clear()
        If mTimer Is Nothing Then
            mTimer = New Timer()
            mTimer.Interval = 250
            mTimer.Start()
        End If
        Dim frm As New frmQuanlySolieu
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Huỷ form của test rồi dọn ngay các đối tượng GDI+ của nó, để finalizer không chạy cùng lúc với
    ''' form của test sau (libgdiplus không an toàn đa luồng).
    ''' </summary>
    Public Sub HuyForm(ByRef frm As Form)
        If frm IsNot Nothing Then frm.Dispose()
        frm = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    Public Function Tim(Of T As Control)(ByVal frm As Form, ByVal sTen As String) As T
        Return CType(frm.Controls.Find(sTen, True)(0), T)
    End Function

    ''' <summary>
    ''' Chọn tab chứa nút rồi bấm nút.
    ''' </summary>
    Public Sub Bam(ByVal frm As Form, ByVal sTenNut As String)
        Dim btn As Button = Tim(Of Button)(frm, sTenNut)
        ChonTab(btn)
        btn.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Bấm chuột vào control rồi gõ phím (tên phím của xdotool), như người dùng.
    ''' </summary>
    Public Sub NhanPhim(ByVal ctl As Control, ByVal sPhim As String)
        ChonTab(ctl)
        Dim pt As Drawing.Point = ctl.PointToScreen(New Drawing.Point(ctl.Width \ 2, ctl.Height \ 2))
        ChayXdotool("mousemove " & pt.X & " " & pt.Y & " click 1 sleep 0.3 key " & sPhim)
        Cho(300)
    End Sub

    Public Sub ChayXdotool(ByVal sThamSo As String)
        ' xdotool dừng với mã 1 khi một cửa sổ bị huỷ lúc nó đang duyệt cây cửa sổ: chạy lại.
        For iLan As Integer = 1 To 3
            Dim p As Process = Process.Start("timeout", "30 xdotool " & sThamSo)
            While Not p.HasExited
                Cho(100)
            End While
            If p.ExitCode <> 1 Then Return
        Next
    End Sub

    Private Sub ChonTab(ByVal ctl As Control)
        If TypeOf ctl.Parent Is TabPage Then CType(ctl.Parent.Parent, TabControl).SelectedTab = CType(ctl.Parent, TabPage)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Chạy vòng thông điệp của form trong iMiliGiay; DoEvents không xử lý phím Tab/Enter như Application.Run.
    ''' </summary>
    Public Sub Cho(ByVal iMiliGiay As Integer)
        Dim ctx As New ApplicationContext()
        Dim t As New Timer()
        t.Interval = iMiliGiay
        ' Lệnh thoát có thể bị mất khi một phím đang được xử lý, nên gửi lại ở mỗi lần đếm.
        AddHandler t.Tick, Sub() ctx.ExitThread()
        t.Start()
        Application.Run(ctx)
        t.Dispose()
    End Sub

    ''' <summary>
    ''' Trả lời hộp thoại ở lần đếm sau lần thấy nó, như một người đọc xong rồi bấm.
    ''' </summary>
    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        Dim mTienTrinh As TVProgressForm = Nothing
        For Each frm As Form In Application.OpenForms
            If TypeOf frm Is TVProgressForm AndAlso frm.Visible Then mTienTrinh = frm
        Next
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not frm.Visible OrElse Not {"MessageBoxForm", "DialogForm"}.Contains(frm.GetType().Name) Then Continue For
            If frm IsNot mHopDangCho Then
                mHopDangCho = frm
                iViTri = If(mTienTrinh Is Nothing, -1, ViTriThanh(mTienTrinh))
            ElseIf frm.GetType().Name = "DialogForm" Then
                ' Hộp chọn file: gõ tên file vào ô tên file rồi bấm Open/Save.
                Dim cboTenFile As ComboBox = frm.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First()
                cboTenFile.Text = FileChon
                CType(frm.AcceptButton, Button).PerformClick()
            Else
                ThongBao.Add(frm.GetType().GetProperty("UIAMessage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm, Nothing))
                TienTrinhChay.Add(mTienTrinh IsNot Nothing AndAlso iViTri >= 0 AndAlso ViTriThanh(mTienTrinh) <> iViTri)
                frm.DialogResult = If(TraLoi.Count > 0, TraLoi.Dequeue(), DialogResult.OK)
            End If
            Return
        Next
    End Sub

    Private Function ViTriThanh(ByVal frm As Form) As Integer
        Return Tim(Of GeneralObject.TVProgressBar)(frm, "myBar").Position
    End Function

    Private Function ChuoiKetNoi(ByVal sDatabase As String) As String
        Dim sGiaTri As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each strLine As String In ConfigGoc.Split(ControlChars.Lf)
            If strLine.Contains("=") Then sGiaTri(strLine.Split("="c)(0)) = strLine.Substring(strLine.IndexOf("=") + 1).Trim()
        Next
        Return "Host=" & sGiaTri("Server") & ";Username=" & sGiaTri("UID") & ";Password=" & sGiaTri("PWD") & ";Database=" & sDatabase & ";Pooling=false"
    End Function

    ''' <summary>
    ''' Chạy câu lệnh trên database; các giá trị là tham số @p0, @p1…; trả về giá trị đầu tiên.
    ''' </summary>
    Public Function TruyVan(ByVal sDatabase As String, ByVal sSQL As String, ByVal ParamArray oThamSo() As Object) As Object
        Using cnn As New NpgsqlConnection(ChuoiKetNoi(sDatabase))
            cnn.Open()
            Using cmd As New NpgsqlCommand(sSQL, cnn)
                For i As Integer = 0 To oThamSo.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, oThamSo(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Function CoDatabase(ByVal sDatabase As String) As Boolean
        Return CLng(TruyVan("master", "SELECT count(*) FROM pg_database WHERE datname = @p0", sDatabase)) = 1
    End Function

    ''' <summary>
    ''' Tạo database mới (xoá cái cũ cùng tên) có bảng dữ liệu thử.
    ''' </summary>
    Public Sub TaoDatabase(ByVal sDatabase As String)
        XoaDatabase(sDatabase)
        TruyVan("master", "CREATE DATABASE """ & sDatabase & """")
        TruyVan(sDatabase, "CREATE TABLE hang (ma integer, gia numeric(12,3), ngay date, con boolean); INSERT INTO hang VALUES (1, 1234567.891, '2010-03-05', true), (2, 5, '2011-12-31', false)")
    End Sub

    Public Sub XoaDatabase(ByVal sDatabase As String)
        TruyVan("master", "DROP DATABASE IF EXISTS """ & sDatabase & """ WITH (FORCE)")
    End Sub

    ''' <summary>
    ''' Chép bộ số liệu mẫu (cả thư mục SqlFile) vào thư mục mới; file dữ liệu mang tên sTen.
    ''' </summary>
    Public Function ChepMau(ByVal sTen As String) As String
        Dim sThuMuc As String = ThuMucTam()
        File.Copy(Path.Combine(ThuMucMau, "Ketoan.mdf"), Path.Combine(sThuMuc, sTen & ".mdf"))
        File.Copy(Path.Combine(ThuMucMau, "Ketoan.ldf"), Path.Combine(sThuMuc, sTen & ".ldf"))
        Directory.CreateDirectory(Path.Combine(sThuMuc, "SqlFile"))
        File.Copy(Path.Combine(ThuMucMau, "SqlFile", "sp_TaoMessage.sql"), Path.Combine(sThuMuc, "SqlFile", "sp_TaoMessage.sql"))
        Return sThuMuc
    End Function

    ''' <summary>
    ''' Điền tab Attach với một bản chép mẫu mới mang tên sTen; trả về thư mục của nó.
    ''' </summary>
    Public Function DienAttach(ByVal frm As Form, ByVal sTen As String) As String
        XoaDatabase(sTen)
        Dim sThuMuc As String = ChepMau(sTen)
        Tim(Of TextBox)(frm, "txtMdfFile").Text = Path.Combine(sThuMuc, sTen & ".mdf")
        Tim(Of TextBox)(frm, "txtLdfFile").Text = Path.Combine(sThuMuc, sTen & ".ldf")
        Tim(Of TextBox)(frm, "txtAttacheddatabase").Text = sTen
        Return sThuMuc
    End Function

    ''' <summary>
    ''' Điền tab "Tạo bộ số liệu" với một bản chép mẫu mới, năm và tên viết tắt (Tab điền tên và
    ''' file của database Ketoan_viếttắt_năm); trả về thư mục mẫu.
    ''' </summary>
    Public Function DienTaoBoSoLieu(ByVal frm As Form, ByVal sVietTat As String, ByVal sNam As String) As String
        XoaDatabase("Ketoan_" & sVietTat & "_" & sNam)
        Dim sMau As String = ChepMau("Ketoan")
        Tim(Of TextBox)(frm, "txtSampleFolder").Text = sMau
        Tim(Of ComboBox)(frm, "cboNamLamViec").Text = sNam
        Dim txtVietTat As TextBox = Tim(Of TextBox)(frm, "txtTenCongtyMoi_VietTat")
        txtVietTat.Text = sVietTat
        NhanPhim(txtVietTat, "Tab")
        Return sMau
    End Function

    Public Function ThuMucTam() As String
        Dim sThuMuc As String = Path.Combine(Path.GetTempPath(), "DataMaintainTest", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sThuMuc)
        Return sThuMuc
    End Function
End Module
