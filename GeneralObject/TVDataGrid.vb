''' <summary>
''' Lưới dữ liệu dùng chung của các form.
''' </summary>
Public Class TVDataGrid
    Inherits DataGrid

    ''' <summary>
    ''' Tự động chỉnh độ rộng cột.
    ''' </summary>
    Public Property TuDongChinhCot As Boolean
End Class
