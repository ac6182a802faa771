''' <summary>
''' Thanh tiến trình vẽ vị trí bằng các khối trong một hộp có bóng. AutoProgress = True cho
''' vị trí tự chạy và quay lại từ đầu trong khi công việc đang làm.
''' </summary>
Public Class TVProgressBar
    Inherits Control

    Public Enum OSProgressBoxStyleConstants
        osUseShadows
    End Enum

    Public Enum OSProgressStyleConstants
        osBlocks
    End Enum

    Private Const KichThuocBong As Integer = 2
    Private mIndicatorColor As Color = SystemColors.Highlight
    Private mNormalImage As Image
    Private mPointImage As Image
    Private iPosition As Integer
    Private bAutoProgress As Boolean
    Private WithEvents mTimer As New Timer

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        mTimer.Interval = 100
    End Sub

    Public Property ProgressBoxStyle As OSProgressBoxStyleConstants
    Public Property ProgressStyle As OSProgressStyleConstants

    Public Property IndicatorColor() As Color
        Get
            Return mIndicatorColor
        End Get
        Set(ByVal Value As Color)
            mIndicatorColor = Value
            Invalidate()
        End Set
    End Property

    Public Property NormalImage() As Image
        Get
            Return mNormalImage
        End Get
        Set(ByVal Value As Image)
            mNormalImage = Value
            Invalidate()
        End Set
    End Property

    Public Property PointImage() As Image
        Get
            Return mPointImage
        End Get
        Set(ByVal Value As Image)
            mPointImage = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Vị trí theo phần trăm, từ 0 đến 100.
    ''' </summary>
    Public Property Position() As Integer
        Get
            Return iPosition
        End Get
        Set(ByVal Value As Integer)
            iPosition = Math.Max(0, Math.Min(100, Value))
            Invalidate()
        End Set
    End Property

    Public Property AutoProgress() As Boolean
        Get
            Return bAutoProgress
        End Get
        Set(ByVal Value As Boolean)
            bAutoProgress = Value
            ChayTimer()
        End Set
    End Property

    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        ChayTimer()
    End Sub

    ''' <summary>
    ''' Timer chạy trên luồng bật nó, nên được bật lại trên luồng đang hiện thanh mỗi lần thanh hiện ra.
    ''' </summary>
    Private Sub ChayTimer()
        mTimer.Enabled = False
        mTimer.Enabled = bAutoProgress AndAlso Visible
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        If iPosition >= 100 Then Position = 0 Else Position = iPosition + 5
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim rHop As New Rectangle(0, 0, Width - KichThuocBong - 1, Height - KichThuocBong - 1)
        ' Bóng của hộp, lệch xuống dưới và sang phải.
        Using brBong As New SolidBrush(SystemColors.ControlDark)
            e.Graphics.FillRectangle(brBong, rHop.X + KichThuocBong, rHop.Y + KichThuocBong, rHop.Width + 1, rHop.Height + 1)
        End Using
        Using brNen As New SolidBrush(ForeColor)
            e.Graphics.FillRectangle(brNen, rHop)
        End Using
        If mNormalImage IsNot Nothing Then e.Graphics.DrawImage(mNormalImage, rHop)
        ' Các khối chiếm phần hộp tương ứng với vị trí.
        Dim iKhoi As Integer = Math.Max(4, rHop.Height - 6)
        Dim iCuoi As Integer = 3 + (rHop.Width - 6) * iPosition \ 100
        Using brKhoi As New SolidBrush(mIndicatorColor)
            For x As Integer = 3 To iCuoi - iKhoi Step iKhoi + 2
                e.Graphics.FillRectangle(brKhoi, x, 3, iKhoi, rHop.Height - 6)
            Next
        End Using
        If mPointImage IsNot Nothing Then e.Graphics.DrawImage(mPointImage, Math.Max(3, iCuoi - iKhoi), 3, iKhoi, rHop.Height - 6)
        e.Graphics.DrawRectangle(SystemPens.ControlDarkDark, rHop)
        MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then mTimer.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
