Imports Npgsql

''' <summary>
''' Truy cập dữ liệu trên máy chủ; ở đây là PostgreSQL thay cho SQL Server.
''' </summary>
Public Class DataOperation
    Private sConnectionString As String
    ' Mỗi kết quả một tên riêng: lưới dữ liệu giữ kiểu bảng cũ khi bảng mới cùng tên.
    Private Shared iSoKetQua As Integer

    ''' <param name="sConnectionString">"server=…;uid=…;pwd=…;database=…"</param>
    Public Sub New(ByVal sConnectionString As String)
        Me.sConnectionString = sConnectionString
    End Sub

    ''' <summary>
    ''' Chạy câu lệnh và trả về các dòng kết quả. Lỗi được ném ra cho form hiển thị.
    ''' </summary>
    Public Function Table(ByVal sSQL As String) As DataTable
        Dim dtResult As New DataTable("KetQua" & Threading.Interlocked.Increment(iSoKetQua))
        Using cnn As New NpgsqlConnection(sConnectionString)
            Using da As New NpgsqlDataAdapter(sSQL, cnn)
                da.Fill(dtResult)
            End Using
        End Using
        Return dtResult
    End Function
End Class
