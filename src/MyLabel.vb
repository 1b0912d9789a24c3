''' <summary>
''' Label that keeps a grid position given at construction, exposed read-only as X and Y. On resize
''' it sets a bold Arial font half the client height: 40 pixels gives 20 points, and 1 pixel gives
''' 0, so that case is skipped. After each resize or font change it docks itself to fill its parent
''' again.
''' </summary>
Public Class MyLabel : Inherits Label

    Private _x As Integer
    Private _y As Integer

    Public Sub New(ByVal x As Integer, ByVal y As Integer)
        _x = x
        _y = y
    End Sub

    Public ReadOnly Property X() As Integer
        Get
            Return _x
        End Get
    End Property

    Public ReadOnly Property Y() As Integer
        Get
            Return _y
        End Get
    End Property

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        If ClientSize.Height \ 2 > 0 Then
            Font = New Font("Arial", ClientSize.Height \ 2, FontStyle.Bold)
        End If
        Dock = DockStyle.Fill
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)
        Dock = DockStyle.Fill
    End Sub

End Class
