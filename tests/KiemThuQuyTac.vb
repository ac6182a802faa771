''' <summary>
''' Các quy tắc và nhánh lỗi mà các công việc dựa vào.
''' </summary>
<TestFixture>
Public Class KiemThuQuyTac
    Private frm As Form

    <TearDown>
    Public Sub DongForm()
        HuyForm(frm)
    End Sub

    <Test>
    Public Sub Config_KhoaKhongPhanBietHoaThuongVaKhoaLapLayGiaTriSau()
        frm = MoForm(ConfigGoc.Replace("Server=", "Server=khongco" & vbLf & "server=").Replace("UID=", "uid=").Replace("NamLamViec=2010", "NAMLAMVIEC=2015"))
        Assert.That(Tim(Of ComboBox)(frm, "cboServer").Text, [Is].EqualTo("localhost"))
        Assert.That(Tim(Of TextBox)(frm, "txtUID").Text, [Is].Not.Empty)
        Assert.That(Tim(Of ComboBox)(frm, "cboNamLamViec").Text, [Is].EqualTo("2015"))
        Assert.That(ThongBao, [Is].EqualTo({"Kết nối thành công"}))
        Assert.That(Tim(Of ComboBox)(frm, "cboDatabase").Text, [Is].EqualTo("master"))
    End Sub

    <Test>
    Public Sub Attach_ThieuFileLdf_BaoLoiVaKhongTaoDatabase()
        XoaDatabase("dm_thieuldf")
        Dim sThuMuc As String = ChepMau("dm_thieuldf")
        File.Delete(Path.Combine(sThuMuc, "dm_thieuldf.ldf"))
        frm = MoForm()
        Tim(Of TextBox)(frm, "txtMdfFile").Text = Path.Combine(sThuMuc, "dm_thieuldf.mdf")
        Tim(Of TextBox)(frm, "txtLdfFile").Text = Path.Combine(sThuMuc, "dm_thieuldf.ldf")
        Tim(Of TextBox)(frm, "txtAttacheddatabase").Text = "dm_thieuldf"
        Bam(frm, "btnAttach")
        Assert.That(ThongBao.Last(), Does.Contain("dm_thieuldf.ldf"))
        Assert.That(CoDatabase("dm_thieuldf"), [Is].False)
    End Sub

    <Test>
    Public Sub TaoBoSoLieu_KhongDanhDauXoaDemo_GiuDuLieuMau()
        XoaDatabase("Ketoan_KX_2012")
        Dim sMau As String = ChepMau("Ketoan")
        frm = MoForm()
        Tim(Of TextBox)(frm, "txtSampleFolder").Text = sMau
        Tim(Of ComboBox)(frm, "cboNamLamViec").Text = "2012"
        Tim(Of TextBox)(frm, "txtTenCongtyMoi_VietTat").Text = "KX"
        NhanPhim(Tim(Of TextBox)(frm, "txtTenCongtyMoi_VietTat"), "Tab")
        Tim(Of CheckBox)(frm, "chkXoaSoLieuDemo").Checked = False
        Bam(frm, "btnTaoBoSoLieu")
        Assert.That(ThongBao.Last(), [Is].EqualTo("Hoàn tất!!!"))
        Assert.That(TruyVan("Ketoan_KX_2012", "SELECT count(*) FROM PS_ChungTu"), [Is].EqualTo(1))
        Assert.That(TruyVan("Ketoan_KX_2012", "SELECT count(*) FROM TL_NhanVien"), [Is].EqualTo(1))
    End Sub
End Class
