Imports GeneralObject

Public Class TVProgressForm
    Dim mTuDien As New TuDien("", "VN")
    ' Set each time the dialog has been shown; Close waits for it.
    Dim mDaHien As New System.Threading.ManualResetEvent(False)
    Private Sub TVProgressForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mTuDien.ChuyenDoiNgonNgu(Me)
    End Sub

    Private Sub TVProgressForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Set on each activation rather than at load, so after the form is shown.
        Me.myBar.AutoProgress = True
    End Sub

    Private Sub TVProgressForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        mDaHien.Set()
    End Sub

    ''' <summary>
    ''' The dialog runs on its own thread. Close waits until the dialog is shown there, since a close
    ''' made earlier would dispose the form that ShowDialog is about to show, and is then passed to
    ''' that thread.
    ''' </summary>
    Public Shadows Sub Close()
        mDaHien.WaitOne()
        mDaHien.Reset()
        Me.Invoke(New MethodInvoker(AddressOf MyBase.Close))
    End Sub
End Class
