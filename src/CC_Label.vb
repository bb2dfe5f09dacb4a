''' <summary>
''' User control laid out as three fixed-width cells: a colour strip, a caption label LB_Label and a
''' value label LB_Text. ControlPaint runs after every property change. It picks the strip colour
''' from _BoxColors by _BoxColorIndex, and it picks the value's background colour and text from
''' _TextColors and _TextTexts by one shared index, _LabelIndex. ShowIdle switches the value cell to
''' a neutral placeholder.
''' </summary>
Public Class CC_Label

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

    Public Property _TextColors() As Color()
        Get
            Return __TextColors
        End Get
        Set(ByVal value As Color())
            __TextColors = value
            ControlPaint()
        End Set
    End Property
    Private __TextColors As Color()

    Public Property _TextTexts() As String()
        Get
            Return __TextTexts
        End Get
        Set(ByVal value As String())
            __TextTexts = value
            ControlPaint()
        End Set
    End Property
    Private __TextTexts As String()

    ''' <summary>
    ''' Reads and writes __TextIndex, which selects both the value's background colour and its text,
    ''' so entry i of _TextColors pairs with entry i of _TextTexts.
    ''' </summary>
    Public Property _LabelIndex() As Integer
        Get
            Return __TextIndex
        End Get
        Set(ByVal value As Integer)
            __TextIndex = value
            ControlPaint()
        End Set
    End Property
    Private __TextIndex As Integer

    Public Property _LabelText() As String
        Get
            Return LB_Label.Text
        End Get
        Set(ByVal value As String)
            LB_Label.Text = value
            ControlPaint()
        End Set
    End Property
    ''' <summary>
    ''' Text set here survives only while _TextTexts is null or the index lies outside it; otherwise
    ''' the ControlPaint call at once replaces it with _TextTexts(index).
    ''' </summary>
    Public Property _Text() As String
        Get
            Return LB_Text.Text
        End Get
        Set(ByVal value As String)
            LB_Text.Text = value
            ControlPaint()
        End Set
    End Property
    Public Property _TextAlign() As System.Drawing.ContentAlignment
        Get
            Return LB_Text.TextAlign
        End Get
        Set(ByVal value As System.Drawing.ContentAlignment)
            LB_Text.TextAlign = value
            ControlPaint()
        End Set
    End Property


    ''' <summary>
    ''' The three lookups are independent: any lookup whose array is null or whose index is out of
    ''' range leaves that property unchanged.
    ''' </summary>
    Private Sub ControlPaint()
        If Not IsNothing(__BoxColors) Then
            If __BoxColorIndex >= 0 And __BoxColorIndex < __BoxColors.Length Then
                LB_Color.BackColor = __BoxColors(__BoxColorIndex)
            End If
        End If
        If Not IsNothing(__TextColors) Then
            If __TextIndex >= 0 And __TextIndex < __TextColors.Length Then
                LB_Text.BackColor = __TextColors(__TextIndex)
            End If
        End If
        If Not IsNothing(__TextTexts) Then
            If __TextIndex >= 0 And __TextIndex < __TextTexts.Length Then
                LB_Text.Text = __TextTexts(__TextIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Positions depend neither on the control width nor on strip visibility: the strip spans 0 to
    ''' 10, the caption 10 to 160 and the value 160 to 248, each at full client height.
    ''' </summary>
    Private Sub ControlResize()
        LB_Color.Left = 0
        LB_Color.Top = 0
        LB_Color.Width = 10
        LB_Color.Height = Me.ClientSize.Height

        LB_Label.Left = LB_Color.Width
        LB_Label.Top = 0
        LB_Label.Width = 150
        LB_Label.Height = Me.ClientSize.Height

        LB_Text.Left = LB_Label.Width + LB_Color.Width
        LB_Text.Top = 0
        LB_Text.Width = 88
        LB_Text.Height = Me.ClientSize.Height
    End Sub

    ''' <summary>
    ''' Order matters: the _TextAlign setter calls ControlPaint, which may set text and colour from
    ''' the arrays, so the placeholder and white background are assigned afterwards to take effect.
    ''' A later repainting property change can restore the array values.
    ''' </summary>
    Friend Sub ShowIdle()
        Me._TextAlign = ContentAlignment.MiddleCenter
        LB_Text.Text = "---"
        LB_Text.BackColor = Color.White
    End Sub

    Private Sub OnControlResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ControlResize()
    End Sub
End Class
