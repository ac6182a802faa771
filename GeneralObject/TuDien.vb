''' <summary>
''' Từ điển chuyển đổi ngôn ngữ cho các form. Các form được viết bằng tiếng Việt; khi NgonNgu
''' trong Config.ini khác "VN", chữ trên form và các thông báo được đổi sang tiếng Anh.
''' </summary>
Public Class TuDien
    ' Ngôn ngữ hiển thị dùng chung cho cả chương trình, đặt bởi SetTuDienNgonNgu.
    Private Shared sNgonNguHienThi As String
    Private sNgonNguGoc As String
    Private mTuDien As New Dictionary(Of String, String)

    ''' <param name="sFileTuDien">File từ điển; "" là TuDien.txt bên cạnh chương trình.</param>
    ''' <param name="sNgonNgu">Ngôn ngữ các form được viết.</param>
    Public Sub New(ByVal sFileTuDien As String, ByVal sNgonNgu As String)
        If sFileTuDien = "" Then
            sFileTuDien = System.Windows.Forms.Application.StartupPath & "\TuDien.txt"
        End If
        sNgonNguGoc = sNgonNgu
        ' Mỗi dòng: chữ tiếng Việt, dấu Tab, chữ tiếng Anh.
        For Each strLine As String In File.ReadAllLines(sFileTuDien)
            Dim strCot() As String = strLine.Split(ControlChars.Tab)
            If strCot.Length = 2 Then mTuDien(strCot(0)) = strCot(1)
        Next
    End Sub

    ''' <summary>
    ''' Lấy ngôn ngữ từ khoá NgonNgu trong Config.ini bên cạnh chương trình.
    ''' </summary>
    Public Sub SetTuDienNgonNgu()
        For Each strLine As String In File.ReadAllLines(System.Windows.Forms.Application.StartupPath & "\Config.ini")
            Dim lineindex As Integer = InStr(1, strLine, "=")
            If lineindex > 0 AndAlso UCase(strLine.Substring(0, lineindex - 1)) = "NGONNGU" Then
                sNgonNguHienThi = strLine.Substring(lineindex)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Chữ trong ngôn ngữ hiển thị; chữ không có trong từ điển giữ nguyên.
    ''' </summary>
    Public Function ChuyenDoi(ByVal strText As String) As String
        If sNgonNguHienThi Is Nothing OrElse UCase(sNgonNguHienThi) = UCase(sNgonNguGoc) Then Return strText
        If strText IsNot Nothing AndAlso mTuDien.ContainsKey(strText) Then Return mTuDien(strText)
        Return strText
    End Function

    ''' <summary>
    ''' Đổi tiêu đề form và chữ của mọi control trong form, kể cả các tab và control lồng nhau.
    ''' </summary>
    Public Sub ChuyenDoiNgonNgu(ByVal frm As Form)
        frm.Text = ChuyenDoi(frm.Text)
        ChuyenDoiControl(frm.Controls)
    End Sub

    Private Sub ChuyenDoiControl(ByVal mControls As Control.ControlCollection)
        For Each ctl As Control In mControls
            ' Chỉ gán khi chữ thay đổi, để không gây sự kiện của ComboBox.
            Dim strText As String = ChuyenDoi(ctl.Text)
            If strText <> ctl.Text Then ctl.Text = strText
            ChuyenDoiControl(ctl.Controls)
        Next
    End Sub
End Class
