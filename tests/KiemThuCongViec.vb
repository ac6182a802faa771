''' <summary>
''' Một test cho mỗi công việc của chương trình, qua form chính như người dùng chạy nó.
''' </summary>
<TestFixture>
Public Class KiemThuCongViec
    ''' <summary>
    ''' Each test stores the form it opens here so that the TearDown below can pass it to HuyForm. A
    ''' test that opens extra forms, such as the SQL window, disposes them itself.
    ''' </summary>
    Private frm As Form

    ''' <summary>
    ''' This runs after every test, whether it passed or failed, so a form left open cannot carry
    ''' focus or dialogs into the next test.
    ''' </summary>
    <TearDown>
    Public Sub DongForm()
        HuyForm(frm)
    End Sub

    <Test>
    Public Sub KhoiDong_DocConfigVaKetNoi()
        frm = MoForm()
        ' These startup checks pass only if the values were read from Config.ini and the
        ' connection was made while the form loaded, before any button is pressed.
        Assert.That(frm.Text, [Is].EqualTo("Quản lý cơ sở dữ liệu"))
        Assert.That(Tim(Of ComboBox)(frm, "cboServer").Items, Has.Member("localhost"))
        Assert.That(Tim(Of ComboBox)(frm, "cboServer").Text, [Is].EqualTo("localhost"))
        Assert.That(Tim(Of ComboBox)(frm, "cboNamLamViec").Text, [Is].EqualTo("2010"))
        ' Exactly one message is expected at startup. The later tests rely on this: index 0 is
        ' always this connection message.
        Assert.That(ThongBao, [Is].EqualTo({"Kết nối thành công"}))
        Assert.That(Tim(Of ComboBox)(frm, "cboDatabaseBackup").Items, Has.Member("master"))
        ' The sample folder is the "Database" folder under the parent of the startup folder. For
        ' example, if the program starts in X\bin, this is X\Database.
        Assert.That(Tim(Of TextBox)(frm, "txtSampleFolder").Text, [Is].EqualTo(Directory.GetParent(Application.StartupPath).FullName & "\Database"))
    End Sub

    <Test>
    Public Sub KetNoi_SaiMatKhauRoiDung()
        frm = MoForm()
        Dim sPwd As String = Tim(Of TextBox)(frm, "txtPwd").Text
        ' Putting "sai" in front of the stored password gives a wrong one. The original is kept in
        ' sPwd so it can be put back at the next step.
        Tim(Of TextBox)(frm, "txtPwd").Text = "sai" & sPwd
        Bam(frm, "btnKetNoiSQL")
        ' Index 1 is used because index 0 holds the startup connection message. The server's own
        ' error text is shown to the user.
        Assert.That(ThongBao(1), Does.Contain("password authentication failed"))
        ' After a failed connection, the backup tab and the data-check button stay disabled. The
        ' successful retry below must enable them again.
        Assert.That(Tim(Of TabPage)(frm, "tabBackup").Enabled, [Is].False)
        Assert.That(Tim(Of Button)(frm, "btnKiemTraSoLieu").Enabled, [Is].False)
        Tim(Of TextBox)(frm, "txtPwd").Text = sPwd
        Bam(frm, "btnKetNoiSQL")
        ' The third message, at index 2, comes from the retry with the correct password.
        Assert.That(ThongBao(2), [Is].EqualTo("Kết nối thành công"))
        Assert.That(Tim(Of TabPage)(frm, "tabBackup").Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub KiemTraSoLieu_ChayCauLenhVaHienLuoi()
        TaoDatabase("dm_kiemtra")
        frm = MoForm()
        Bam(frm, "btnKiemTraSoLieu")
        ' Last() takes the newest open instance of the SQL form, which is the one this click
        ' opened. The Try/Finally disposes it because TearDown only disposes frm.
        Dim frmSQL As frmKiemTraSoLieuBangCauLenhSQL = Application.OpenForms.OfType(Of frmKiemTraSoLieuBangCauLenhSQL)().Last()
        Try
            Assert.That(Tim(Of ComboBox)(frmSQL, "cboDatabase").Items, Has.Member("dm_kiemtra"))
            Tim(Of ComboBox)(frmSQL, "cboDatabase").Text = "dm_kiemtra"
            Dim txtSQL As TextBox = Tim(Of TextBox)(frmSQL, "txtSQL")
            txtSQL.Text = "SELECT * FROM hang ORDER BY ma"
            Bam(frmSQL, "btnXem")
            Dim myGrid As DataGrid = Tim(Of DataGrid)(frmSQL, "myGrid")
            ' The two rows come from the table that TaoDatabase creates. Filtering on ma = 2 below
            ' leaves one of them.
            Assert.That(CType(myGrid.DataSource, DataTable).Rows.Count, [Is].EqualTo(2))
            ' Column styles are set per column after the query. Numbers are right-aligned with a
            ' thousands format, the date column gets a day/month/year format, and the "con" column
            ' is centred.
            Dim mStyle As GridColumnStylesCollection = myGrid.TableStyles(0).GridColumnStyles
            Assert.That(mStyle("gia").Alignment, [Is].EqualTo(HorizontalAlignment.Right))
            Assert.That(CType(mStyle("gia"), DataGridTextBoxColumn).Format, [Is].EqualTo("#,###.##"))
            Assert.That(CType(mStyle("ngay"), DataGridTextBoxColumn).Format, [Is].EqualTo("dd/MM/yyyy"))
            Assert.That(mStyle("con").Alignment, [Is].EqualTo(HorizontalAlignment.Center))
            ' Enter chạy câu lệnh như nút Xem; câu lệnh thứ hai, cột khác, cũng không có thông báo.
            txtSQL.Text = "SELECT ngay, gia * 2 AS gia2 FROM hang WHERE ma = 2"
            NhanPhim(txtSQL, "Return")
            ' The message list still holds only the startup message. So neither Enter nor the
            ' second query opened a dialog.
            Assert.That(ThongBao, [Is].EqualTo({"Kết nối thành công"}))
            Assert.That(CType(myGrid.DataSource, DataTable).Rows.Count, [Is].EqualTo(1))
            ' The computed column gia2 gets the same number format as gia, even though it has a
            ' new alias.
            Assert.That(CType(myGrid.TableStyles(0).GridColumnStyles("gia2"), DataGridTextBoxColumn).Format, [Is].EqualTo("#,###.##"))
            ' Câu lệnh sai: hiện lỗi của máy chủ, lưới giữ kết quả cũ.
            txtSQL.Text = "SELECT * FROM hangg"
            Bam(frmSQL, "btnXem")
            ' The server error names the unknown table. Row count 1 shows that the grid kept the
            ' data from the previous query instead of being cleared.
            Assert.That(ThongBao.Last(), Does.Contain("hangg"))
            Assert.That(CType(myGrid.DataSource, DataTable).Rows.Count, [Is].EqualTo(1))
        Finally
            frmSQL.Dispose()
        End Try
    End Sub

    <Test>
    Public Sub DonDep_VacuumDatabase()
        TaoDatabase("dm_dondep")
        ' A table's filenode changes when the table is rewritten. If the value read before the run
        ' differs from the value read after it, the table was rebuilt.
        Dim oFileTruoc As Object = TruyVan("dm_dondep", "SELECT pg_relation_filenode('hang')")
        frm = MoForm()
        Tim(Of ComboBox)(frm, "cboDatabaseRefresh").Text = "dm_dondep"
        Bam(frm, "btnRefresh")
        Assert.That(ThongBao.Last(), [Is].EqualTo("Hoàn tất!!!"))
        Assert.That(TruyVan("dm_dondep", "SELECT pg_relation_filenode('hang')"), [Is].Not.EqualTo(oFileTruoc))
    End Sub

    <Test>
    Public Sub Attach_ChonFileMdfRoiAttach()
        ' Any dm_attach left from an earlier run is dropped first, so the attach starts with the
        ' name free.
        XoaDatabase("dm_attach")
        Dim sThuMuc As String = ChepMau("dm_attach")
        frm = MoForm()
        ' The .mdf path is set before the click that opens the file. The form then derives the
        ' .ldf path, with the same base name in the same folder, and the database name from the
        ' file name.
        FileChon = Path.Combine(sThuMuc, "dm_attach.mdf")
        Bam(frm, "btnOpenMdf")
        Assert.That(Tim(Of TextBox)(frm, "txtLdfFile").Text, [Is].EqualTo(Path.Combine(sThuMuc, "dm_attach.ldf")))
        Assert.That(Tim(Of TextBox)(frm, "txtAttacheddatabase").Text, [Is].EqualTo("dm_attach"))
        Bam(frm, "btnAttach")
        Assert.That(ThongBao.Last(), [Is].EqualTo("Hoàn tất!!!"))
        Assert.That(TruyVan("dm_attach", "SELECT TenCty FROM Sys_ThongTinKhachHang"), [Is].EqualTo("Công ty mẫu"))
    End Sub

    <Test>
    Public Sub Detach_GhiLaiFileMdfVaGoDatabase()
        frm = MoForm()
        Dim sThuMuc As String = DienAttach(frm, "dm_detach")
        Bam(frm, "btnAttach")
        ' The new row is passed as parameter @p0. After the detach, its text must appear inside
        ' the .mdf file.
        TruyVan("dm_detach", "INSERT INTO DM_KhoHang VALUES ('K9', @p0)", "Kho mới")
        Tim(Of ComboBox)(frm, "cboDatabaseDetach").Text = "dm_detach"
        Bam(frm, "btnDetach")
        Assert.That(ThongBao.Last(), [Is].EqualTo("Hoàn tất!!!"))
        Assert.That(CoDatabase("dm_detach"), [Is].False)
        ' Finding "Kho mới" in the file shows that the detach wrote the current data back to the
        ' .mdf.
        Assert.That(File.ReadAllText(Path.Combine(sThuMuc, "dm_detach.mdf")), Does.Contain("Kho mới"))
    End Sub

    <Test>
    Public Sub TaoBoSoLieu_TuMauVaXoaDuLieuDemo()
        frm = MoForm()
        Dim sMau As String = DienTaoBoSoLieu(frm, "TST", "2011")
        Tim(Of TextBox)(frm, "txtTenCongTyMoi").Text = "Công ty Thử"
        ' The name is built as Ketoan_<code>_<year>. Code TST and year 2011 give Ketoan_TST_2011,
        ' stored under sMau\TST\2011.
        Assert.That(Tim(Of TextBox)(frm, "txtDataName").Text, [Is].EqualTo("Ketoan_TST_2011"))
        Assert.That(Tim(Of TextBox)(frm, "txtDataFile").Text, [Is].EqualTo(sMau & "\TST\2011\Ketoan_TST_2011.mdf"))
        Bam(frm, "btnTaoBoSoLieu")
        Assert.That(ThongBao.Last(), [Is].EqualTo("Hoàn tất!!!"))
        Assert.That(File.Exists(Path.Combine(sMau, "TST", "2011", "Ketoan_TST_2011.ldf")), [Is].True)
        ' The fields are joined with "|". The machine-name field ends in ";", so "localhost;" is
        ' the expected value.
        Assert.That(TruyVan("Ketoan_TST_2011", "SELECT TenCty || '|' || NamLamViec || '|' || TenMaySuDung FROM Sys_ThongTinKhachHang"), [Is].EqualTo("Công ty Thử|2011|localhost;"))
        ' With the demo-deletion box left at its default, both demo tables are emptied.
        ' KiemThuQuyTac checks the opposite case.
        Assert.That(TruyVan("Ketoan_TST_2011", "SELECT count(*) FROM PS_ChungTu"), [Is].EqualTo(0))
        Assert.That(TruyVan("Ketoan_TST_2011", "SELECT count(*) FROM TL_NhanVien"), [Is].EqualTo(0))
        ' sp_TaoMessage.sql chạy trên database mới, không phải database của tab Update.
        Assert.That(TruyVan("Ketoan_TST_2011", "SELECT count(*) FROM pg_proc WHERE proname = 'sp_taomessage'"), [Is].EqualTo(1))
        ' Config.ini is rewritten to point at the new database and its year, so the next start
        ' opens it.
        Dim sConfig As String = File.ReadAllText(Path.Combine(ThuMucChay, "Config.ini"))
        Assert.That(sConfig, Does.Contain("Database=Ketoan_TST_2011").And.Contain("NamLamViec=2011"))
        Assert.That(Tim(Of ComboBox)(frm, "cboDatabase").Items, Has.Member("Ketoan_TST_2011"))
    End Sub

    <Test>
    Public Sub Update_ChayFileSQLVaHienBaoCao()
        TaoDatabase("dm_update")
        Dim sFile As String = Path.Combine(ThuMucTam(), "capnhat.sql")
        ' Two statements on separate LF-terminated lines. The server reports one result line for
        ' each.
        File.WriteAllText(sFile, "CREATE TABLE moi (a integer);" & vbLf & "INSERT INTO moi VALUES (1), (2);" & vbLf)
        ' Mật khẩu trong Config.ini sai: người dùng gõ mật khẩu đúng rồi kết nối; osql chạy với đăng nhập đó.
        frm = MoForm(ConfigGoc.Replace("PWD=", "PWD=sai"))
        Dim txtPwd As TextBox = Tim(Of TextBox)(frm, "txtPwd")
        ' Substring(3) removes the three-character "sai" prefix, which restores the correct
        ' password before connecting.
        txtPwd.Text = txtPwd.Text.Substring(3)
        Bam(frm, "btnKetNoiSQL")
        Tim(Of ComboBox)(frm, "cboDatabaseUpdate").Text = "dm_update"
        Tim(Of TextBox)(frm, "txtUpdateFile").Text = sFile
        Bam(frm, "btnUpdate")
        ' The report is "Hoàn tất!Kết quả thực hiện:" followed by a CR. Then comes each output
        ' line, each ending in CRLF.
        Assert.That(ThongBao.Last(), [Is].EqualTo("Hoàn tất!Kết quả thực hiện:" & vbCr & "CREATE TABLE" & vbCrLf & "INSERT 0 2" & vbCrLf))
        Assert.That(TruyVan("dm_update", "SELECT count(*) FROM moi"), [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub LuuTru_GhiDatabaseRaFile()
        TaoDatabase("dm_luutru")
        Dim sFile As String = Path.Combine(ThuMucTam(), "dm_luutru.bak")
        frm = MoForm()
        Tim(Of ComboBox)(frm, "cboDatabaseBackup").Text = "dm_luutru"
        Tim(Of TextBox)(frm, "txtBackupFile").Text = sFile
        Bam(frm, "btnBackup")
        Assert.That(ThongBao.Last(), [Is].EqualTo("Hoàn tất!!!"))
        ' The backup is plain SQL text, so it can be searched for the table definition.
        Assert.That(File.ReadAllText(sFile), Does.Contain("CREATE TABLE public.hang"))
    End Sub

    <Test>
    Public Sub XoaDuLieu_ChiXoaKhiXacNhan()
        TaoDatabase("dm_xoa")
        frm = MoForm()
        Tim(Of ComboBox)(frm, "cboDatabase").Text = "dm_xoa"
        ' The answer is queued before the click that asks for it. No must leave the database in
        ' place.
        TraLoi.Enqueue(DialogResult.No)
        Bam(frm, "btnXoaSoLieu")
        Assert.That(ThongBao.Last(), Does.StartWith("Dữ liệu này sẽ không thể được khôi phục lại"))
        Assert.That(CoDatabase("dm_xoa"), [Is].True)
        TraLoi.Enqueue(DialogResult.Yes)
        Bam(frm, "btnXoaSoLieu")
        Assert.That(ThongBao.Last(), [Is].EqualTo("Hoàn tất!!!"))
        Assert.That(CoDatabase("dm_xoa"), [Is].False)
        ' After deletion the database list is refreshed, so the name is gone from the combo box.
        Assert.That(Tim(Of ComboBox)(frm, "cboDatabase").Items, Has.No.Member("dm_xoa"))
    End Sub

    <Test>
    Public Sub KhoiPhuc_TuFileLuuTruVaHoiKhiTrungTen()
        TaoDatabase("dm_nguon")
        TaoDatabase("dm_khoiphuc")
        Dim sFile As String = Path.Combine(ThuMucTam(), "dm_nguon.bak")
        frm = MoForm()
        Tim(Of ComboBox)(frm, "cboDatabaseBackup").Text = "dm_nguon"
        Tim(Of TextBox)(frm, "txtBackupFile").Text = sFile
        Bam(frm, "btnBackup")
        ' Emptying the target makes the restored count of 2 distinguishable from the current count
        ' of 0.
        TruyVan("dm_khoiphuc", "DELETE FROM hang")
        Tim(Of TextBox)(frm, "txtRestoreFile").Text = sFile
        ' The upper-case name still matches the existing database. The prompt repeats the name
        ' exactly as it was typed.
        Tim(Of TextBox)(frm, "txtDatabaseRestore").Text = "DM_KHOIPHUC"
        ' Tên đã có (so không phân biệt hoa thường): trả lời No thì không khôi phục.
        TraLoi.Enqueue(DialogResult.No)
        Bam(frm, "btnRestore")
        Assert.That(ThongBao.Last(), [Is].EqualTo("Database DM_KHOIPHUC đã tồn tại.Bạn có muốn xoá không?"))
        Assert.That(TruyVan("dm_khoiphuc", "SELECT count(*) FROM hang"), [Is].EqualTo(0))
        ' Trả lời Yes: xoá database cũ rồi khôi phục từ file.
        Tim(Of TextBox)(frm, "txtDatabaseRestore").Text = "dm_khoiphuc"
        TraLoi.Enqueue(DialogResult.Yes)
        Bam(frm, "btnRestore")
        ' Only the last two messages are compared: the drop notice, then completion.
        Assert.That(ThongBao.Skip(ThongBao.Count - 2), [Is].EqualTo({"Đã xoá database dm_khoiphuc", "Hoàn tất!!!"}))
        Assert.That(TruyVan("dm_khoiphuc", "SELECT count(*) FROM hang"), [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub Thoat_KetThucChuongTrinh()
        ' The real executable runs in its own process under mono, so that its exit and exit code
        ' can be checked.
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(ThuMucChay, "DataMaintain.exe") & """") With {.UseShellExecute = False})
        Try
            ' Bấm OK ở thông báo kết nối, rồi Alt+T (nút "&Thoát") trên cửa sổ chính.
            ChayXdotool("search --sync --onlyvisible --name ^DataMaintain$ windowactivate --sync key Return")
            ' Tên tiếng Việt của cửa sổ chính chỉ so được theo từng byte.
            ' Phím có thể đến trước khi cửa sổ nhận focus: thử lại tối đa 3 lần.
            For iLan As Integer = 1 To 3
                ChayXdotool("search --sync --onlyvisible --maxdepth 2 --name ^Qu.*li.*u$ windowactivate --sync sleep 0.5 key alt+t")
                ' Each attempt waits up to 5 seconds. Three attempts allow up to 15 seconds before
                ' the assertions.
                If p.WaitForExit(5000) Then Exit For
            Next
            Assert.That(p.HasExited, [Is].True)
            Assert.That(p.ExitCode, [Is].EqualTo(0))
        Finally
            ' If the program is still running after a failure, it is killed so it does not outlive
            ' the test.
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

    <Test>
    Public Sub NgonNgu_TiengAnhKhiNgonNguEN()
        ' Only the language key changes. Every other setting stays as in the base config.
        frm = MoForm(ConfigGoc.Replace("NgonNgu=VN", "NgonNgu=EN"))
        Assert.That(frm.Text, [Is].EqualTo("Database management"))
        Assert.That(Tim(Of TabPage)(frm, "tabKetNoiSQL").Text, [Is].EqualTo("Connect SQL Server"))
        Assert.That(Tim(Of Button)(frm, "btnThoat").Text, [Is].EqualTo("E&xit"))
        Assert.That(ThongBao, [Is].EqualTo({"Successful connect !!!"}))
        DienAttach(frm, "dm_ngonngu")
        Bam(frm, "btnAttach")
        Assert.That(ThongBao.Last(), [Is].EqualTo("Completed!!!"))
        ' Tạo bộ số liệu ghi lại Config.ini với ngôn ngữ đang dùng.
        DienTaoBoSoLieu(frm, "NN", "2010")
        Bam(frm, "btnTaoBoSoLieu")
        Assert.That(ThongBao.Last(), [Is].EqualTo("Completed!!!"))
        ' The new config keeps NgonNgu=EN instead of falling back to VN.
        Assert.That(File.ReadAllText(Path.Combine(ThuMucChay, "Config.ini")), Does.Contain("NgonNgu=EN"))
    End Sub

    <Test>
    Public Sub TienTrinh_ChayRoiDongSauMoiViec()
        frm = MoForm()
        ' Four clicks plus the connection at startup make five runs. Each must report its progress
        ' window as shown.
        For i As Integer = 1 To 4
            Bam(frm, "btnKetNoiSQL")
            Cho(300)
        Next
        Assert.That(TienTrinhChay, [Is].EqualTo({True, True, True, True, True}))
        ' No progress window may still be visible after the work finishes.
        Assert.That(Application.OpenForms.OfType(Of TVProgressForm)().Any(Function(f) f.Visible), [Is].False)
    End Sub

    <Test>
    Public Sub PhimEnter_ChuyenSangControlKeTiep()
        frm = MoForm()
        ' Pressing Enter in the user-name box moves focus to the server combo box, not to any
        ' other control.
        NhanPhim(Tim(Of TextBox)(frm, "txtUID"), "Return")
        Assert.That(frm.ActiveControl, [Is].SameAs(Tim(Of ComboBox)(frm, "cboServer")))
    End Sub
End Class
