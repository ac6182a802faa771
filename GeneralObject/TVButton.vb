''' <summary>
''' Nút lệnh dùng chung của các form.
''' </summary>
Public Class TVButton
    Inherits Button
End Class
