''' <summary>
''' Ô nhập liệu dùng chung; Editable = False chỉ cho xem.
''' </summary>
Public Class TVTextBox
    Inherits TextBox

    Public Property Editable() As Boolean
        Get
            Return Not Me.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            Me.ReadOnly = Not Value
        End Set
    End Property
End Class
