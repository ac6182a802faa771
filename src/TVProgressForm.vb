Imports GeneralObject

Public Class TVProgressForm
    Dim mTuDien As New TuDien("", "VN")
    Private Sub TVProgressForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mTuDien.ChuyenDoiNgonNgu(Me)
    End Sub

    Private Sub TVProgressForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Set on each activation rather than at load, so after the form is shown.
        Me.myBar.AutoProgress = True
    End Sub

    ''' <summary>
    ''' The dialog runs on its own thread; Close is passed to that thread when called from another.
    ''' </summary>
    Public Shadows Sub Close()
        If Me.InvokeRequired Then Me.Invoke(New MethodInvoker(AddressOf Close)) Else MyBase.Close()
    End Sub
End Class
