''' <summary>
''' User control that pairs a left-edge colour strip with a checkbox, CB_Main, which fills the
''' remaining width and is centred vertically. The strip colour comes from _BoxColors at
''' _BoxColorIndex, and _Checked and _Text pass straight through to the checkbox. Each change of the
''' checkbox raises two events: OnCheckChange from its CheckStateChanged and AnyChange from its
''' CheckedChanged.
''' </summary>
Public Class CC_Check

    ''' <summary>
    ''' The Boolean argument is CB_Main.CheckState converted to Boolean, so Unchecked arrives as
    ''' False and both Checked and Indeterminate arrive as True.
    ''' </summary>
    Public Event OnCheckChange(ByVal sender As Object, ByVal e As Boolean)

    Public Property _BoxColors() As System.Drawing.Color()
        Get
            Return __BoxColors
        End Get
        Set(ByVal value As System.Drawing.Color())
            __BoxColors = value
            ControlPaint()
        End Set
    End Property
    Private __BoxColors As System.Drawing.Color()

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

    Public Property _Checked() As Boolean
        Get
            Return CB_Main.Checked
        End Get
        Set(ByVal value As Boolean)
            CB_Main.Checked = value
        End Set
    End Property
    Public Property _Text() As String
        Get
            Return CB_Main.Text
        End Get
        Set(ByVal value As String)
            CB_Main.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Raised with the inner CB_Main as sender rather than this control.
    ''' </summary>
    Friend Event AnyChange(ByVal Sender As Object)

    Private Sub ControlPaint()
        If Not IsNothing(__BoxColors) Then
            ' A null palette or an out-of-range index keeps the current strip colour.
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
        ' With the strip shown, the checkbox starts at 20, leaving a 10-pixel gap after the
        ' 10-pixel strip; with the strip hidden, it starts at 10.
        If LB_Color.Visible Then
            CB_Main.Left = 20
        Else
            CB_Main.Left = 10
        End If
        ' Centres the checkbox, and the result is rounded to Integer: for example, client height
        ' 30 and checkbox height 17 give 6.5, which is stored as 6 under banker's rounding.
        CB_Main.Top = (Me.ClientSize.Height - CB_Main.Height) / 2
        CB_Main.Width = Me.ClientSize.Width - CB_Main.Left
    End Sub

    Private Sub OnControlResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ControlResize()
    End Sub

    Private Sub CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Main.CheckStateChanged
        RaiseEvent OnCheckChange(Me, CB_Main.CheckState)
    End Sub


    Private Sub CB_Main_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Main.CheckedChanged
        RaiseEvent AnyChange(sender)
    End Sub

    
End Class
