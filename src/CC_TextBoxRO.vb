''' <summary>
''' A read-only counterpart of the editable control: a colour strip, a caption label and a value
''' label, with the value shown through LB_Text instead of a text box. The colour array and index
''' are stored here and applied to the strip by ControlPaint. The other properties pass straight to
''' the child labels, and every resize redoes a fixed-size layout.
''' </summary>
Public Class CC_TextBoxRO

    '-------------------
    '   GLOBAL VARIABLE
    '-------------------
    Private __BoxColors As Color()
    ''' <summary>
    ''' Index into __BoxColors; out-of-range values are stored but leave the strip unchanged.
    ''' </summary>
    Private __BoxColorIndex As Integer

    '--------------------
    '   PROPRIETA' ESPOSTE
    '--------------------
    Public Property _BoxColors() As Color()

        Get
            Return __BoxColors
        End Get

        Set(value As Color())

            __BoxColors = value
            ControlPaint()

        End Set

    End Property

    Public Property _BoxColorIndex() As Integer

        Get
            Return __BoxColorIndex
        End Get

        Set(value As Integer)

            __BoxColorIndex = value
            ControlPaint()

        End Set

    End Property

    Public Property _ColorVisible As Boolean

        Get
            Return LB_Color.Visible
        End Get

        Set(value As Boolean)

            LB_Color.Visible = value
            ' The layout is redone because the strip's visibility decides where the label starts.
            ControlResize()
            ControlPaint()

        End Set

    End Property

    Public Property _LabelText As String

        Get
            Return LB_Label.Text
        End Get

        Set(value As String)

            LB_Label.Text = value

        End Set

    End Property

    Public Property _Text As String

        Get
            Return LB_Text.Text
        End Get

        Set(value As String)

            LB_Text.Text = value

        End Set

    End Property

    Public Property _TextAlign As ContentAlignment

        Get
            Return LB_Text.TextAlign
        End Get

        Set(value As ContentAlignment)

            LB_Text.TextAlign = value

        End Set

    End Property

    Public Property _TextBackColor As Color

        Get
            Return LB_Text.BackColor
        End Get
        Set(value As Color)

            LB_Text.BackColor = value

        End Set

    End Property

    '-----------------------------------------
    '           AGGIORNAMENTO VISTA
    '-----------------------------------------
    Private Sub ControlPaint()


        ' The colour is applied only when an array is set and the index is in range; otherwise the
        ' strip keeps whatever colour it had.
        If Not IsNothing(__BoxColors) AndAlso (__BoxColorIndex >= 0 And __BoxColorIndex < __BoxColors.Length) Then

            LB_Color.BackColor = __BoxColors(__BoxColorIndex)

        End If

    End Sub

    '--------------------
    '   LAY-OUT CONTROLLO
    '--------------------
    Private Sub ControlResize()


        LB_Color.Left = 0
        LB_Color.Top = 0
        LB_Color.Width = 10
        LB_Color.Height = Me.ClientSize.Height

        If LB_Color.Visible Then

            LB_Label.Left = LB_Color.Right

        Else

            LB_Label.Left = 0

        End If

        LB_Label.Top = 0
        LB_Label.Width = (150)
        LB_Label.Left = LB_Color.Width
        LB_Label.Height = Me.ClientSize.Height

        ' Widths are fixed rather than scaled to the control: the label is 150 wide from x=10 and
        ' the value label 88 wide from x=160, so the content ends at 248 whatever the control's
        ' width; only the heights follow the control.
        LB_Text.Left = LB_Label.Width + LB_Color.Width
        LB_Text.Top = 0
        LB_Text.Width = 88
        LB_Text.Height = Me.ClientSize.Height


    End Sub

    Friend Sub ShowIdle()

        _TextAlign = ContentAlignment.MiddleCenter
        _Text = "---"
        ' Unlike the editable control, only the value label turns white here, not the whole
        ' control.
        _TextBackColor = Color.White

    End Sub

    Private Sub OnControlResize(sender As Object, e As EventArgs) Handles Me.Resize

        ControlResize()

    End Sub

End Class
