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
        ' The config now contains "Server=khongco" followed by a lower-case "server=" line, a
        ' lower-case uid key, and NAMLAMVIEC=2015. The expected results show that keys ignore case
        ' and the later duplicate wins.
        frm = MoForm(ConfigGoc.Replace("Server=", "Server=khongco" & vbLf & "server=").Replace("UID=", "uid=").Replace("NamLamViec=2010", "NAMLAMVIEC=2015"))
        Assert.That(Tim(Of ComboBox)(frm, "cboServer").Text, [Is].EqualTo("localhost"))
        Assert.That(Tim(Of TextBox)(frm, "txtUID").Text, [Is].Not.Empty)
        Assert.That(Tim(Of ComboBox)(frm, "cboNamLamViec").Text, [Is].EqualTo("2015"))
        Assert.That(ThongBao, [Is].EqualTo({"Kết nối thành công"}))
        ' With this config, the database combo box shows master.
        Assert.That(Tim(Of ComboBox)(frm, "cboDatabase").Text, [Is].EqualTo("master"))
    End Sub

    <Test>
    Public Sub Attach_ThieuFileLdf_BaoLoiVaKhongTaoDatabase()
        frm = MoForm()
        ' The .ldf file is deleted after the attach fields are filled. The attach must then report
        ' that file by name and create no database.
        File.Delete(Path.Combine(DienAttach(frm, "dm_thieuldf"), "dm_thieuldf.ldf"))
        Bam(frm, "btnAttach")
        Assert.That(ThongBao.Last(), Does.Contain("dm_thieuldf.ldf"))
        Assert.That(CoDatabase("dm_thieuldf"), [Is].False)
    End Sub

    <Test>
    Public Sub TaoBoSoLieu_KhongDanhDauXoaDemo_GiuDuLieuMau()
        frm = MoForm()
        DienTaoBoSoLieu(frm, "KX", "2012")
        Tim(Of CheckBox)(frm, "chkXoaSoLieuDemo").Checked = False
        Bam(frm, "btnTaoBoSoLieu")
        Assert.That(ThongBao.Last(), [Is].EqualTo("Hoàn tất!!!"))
        ' With the box unchecked, the single demo row in each table is kept.
        Assert.That(TruyVan("Ketoan_KX_2012", "SELECT count(*) FROM PS_ChungTu"), [Is].EqualTo(1))
        Assert.That(TruyVan("Ketoan_KX_2012", "SELECT count(*) FROM TL_NhanVien"), [Is].EqualTo(1))
    End Sub
End Class
