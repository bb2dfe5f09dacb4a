''' <summary>
''' User control showing a colour strip, LB_Color, 10 pixels wide at the left edge and as tall as
''' the client area. The strip's background is taken from the _BoxColors palette at _BoxColorIndex,
''' and setting either property repaints. Toggling _ColorVisible lays the strip out again and
''' repaints it, and the Resize handler keeps its height matched to the control.
''' </summary>
Public Class CC_Alarm

    Public Property _BoxColors() As Color()
        Get
            Return __BoxColors
        End Get
        Set(ByVal value As Color())
            __BoxColors = value
            ControlPaint()
        End Set
    End Property
    Private __BoxColors As Color()

    Public Property _BoxColorIndex() As Integer
        Get
            Return __BoxColorIndex
        End Get
        Set(ByVal value As Integer)
            __BoxColorIndex = value
            ControlPaint()
        End Set
    End Property
    Private __BoxColorIndex As Integer

    Public Property _ColorVisible() As Boolean
        Get
            Return LB_Color.Visible
        End Get
        Set(ByVal value As Boolean)
            LB_Color.Visible = value
            ControlResize()
            ControlPaint()
        End Set
    End Property

    Private Sub ControlPaint()
        If Not IsNothing(__BoxColors) Then
            ' A null palette or an index outside 0 to Length-1 leaves the previous colour in
            ' place; for example, index 3 with a three-colour palette changes nothing.
            If __BoxColorIndex >= 0 And __BoxColorIndex < __BoxColors.Length Then
                LB_Color.BackColor = __BoxColors(__BoxColorIndex)
            End If
        End If
    End Sub

    Private Sub ControlResize()
        LB_Color.Left = 0
        LB_Color.Top = 0
        LB_Color.Width = 10
        LB_Color.Height = Me.ClientSize.Height
    End Sub

    Private Sub OnControlResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ControlResize()
    End Sub


End Class
