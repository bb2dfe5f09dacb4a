''' <summary>
''' A user control made of a colour strip, a caption label and an editable text box, laid out side
''' by side. Its properties pass straight through to those child controls. The colour array and
''' index are kept here, and ControlPaint pushes them into the strip whenever either changes.
''' Resizing redoes the layout, leaving the box rewrites the typed number with a fixed count of
''' decimals, and every text change is passed on through AnyChange.
''' </summary>
Public Class CC_TextBox

    '-------------------
    '   GLOBAL VARIABLE
    '-------------------
    Private __BoxColors As Color()
    ''' <summary>
    ''' Position in __BoxColors to show in the strip; a value outside the array is kept but ignored
    ''' by ControlPaint, so the strip keeps its last colour.
    ''' </summary>
    Private __BoxColorIndex As Integer

    Private __multiplier As Integer = 1
    ''' <summary>
    ''' Count of digits kept after the point when the text box loses focus; with 0 the fraction is
    ''' cut off entirely.
    ''' </summary>
    Private __decimals As Integer = 0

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
            ' Showing or hiding the strip moves the label's left edge, so the layout is redone
            ' before repainting.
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
            Return TX_Text.Text
        End Get

        Set(value As String)

            TX_Text.Text = value

        End Set

    End Property

    Public Property _TextAlign As HorizontalAlignment

        Get
            Return TX_Text.TextAlign
        End Get

        Set(value As HorizontalAlignment)

            TX_TEXT.TextAlign = value

        End Set

    End Property

    Public Property _Multiplier As Integer

        Get
            Return __multiplier
        End Get

        Set(value As Integer)

            __multiplier = value

        End Set

    End Property

    Public Property _Decimals As Integer

        Get
            Return __decimals
        End Get

        Set(value As Integer)

            __decimals = value

        End Set

    End Property

    '-----------------------------------------
    '           AGGIORNAMENTO VISTA
    '-----------------------------------------
    Private Sub ControlPaint()


        ' Nothing changes when no array is set or the index is out of range, e.g. index 3 with a
        ' three-colour array leaves the previous colour in place.
        If Not IsNothing(__BoxColors) AndAlso (__BoxColorIndex >= 0 And __BoxColorIndex < __BoxColors.Length) Then

            LB_Color.BackColor = __BoxColors(__BoxColorIndex)

        End If

    End Sub

    '------------------
    '   EVENTI ESPOSTI
    '------------------
    Friend Event AnyChange(Sender As Object)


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
        ' The label ends at 65% of the width. With a width of 200 and the strip shown, the strip
        ' ends at 10, the label runs from 10 with width 120, and the text box runs from 130 with
        ' width 70. With the strip hidden the label starts at 0 but its width still subtracts 10,
        ' so the text box gets 80.
        LB_Label.Width = ((Me.ClientSize.Width * 65) / 100) - LB_Color.Right
        LB_Label.Height = Me.ClientSize.Height

        TX_Text.Left = LB_Label.Right
        ' The text box keeps its own height and is centred vertically in the control.
        TX_Text.Top = (Me.ClientSize.Height - TX_Text.Height) / 2
        TX_Text.Width = Me.ClientSize.Width - TX_Text.Left

    End Sub

    Friend Sub ShowIdle()

        ' Setting _Text here also fires TextChanged, so AnyChange listeners see the placeholder
        ' too.
        _TextAlign = HorizontalAlignment.Center
        _Text = "---"
        Me.BackColor = Color.White

    End Sub

    '-----------------------------------------
    '               EVENTI ESTERNI
    '-----------------------------------------
    Private Sub OnControlResize(sender As Object, e As EventArgs) Handles Me.Resize

        ControlResize()

    End Sub

    Private Sub OnControlLostFocus(sender As Object, e As EventArgs) Handles TX_Text.LostFocus

        Dim elements As String()
        Dim str As String

        ' Both comma and point are accepted as the separator; only the first two parts of the
        ' split are used, so '1.2.3' keeps '1' and '2'.
        str = Replace(TX_Text.Text, ",", ".")

        elements = Split(str, ".")

        ' An empty integer part, as in ',5' or an empty box, becomes 0.
        If elements(0) = "" Then
            elements(0) = "0"
        End If

        If elements.Length > 1 Then

            ' The fraction is padded with zeros and then cut to __decimals digits, so it is
            ' truncated, not rounded: with 2 decimals '3,456' gives '45' and '3,5' gives '50'.
            elements(1) = elements(1) & "0000000000"
            elements(1) = Mid(elements(1), 1, __decimals)
            str = elements(0) & elements(1)

        Else

            ' With no separator the integer part just gets __decimals zeros, e.g. '7' becomes
            ' '700' for 2 decimals.
            str = elements(0) & Mid("00000000000", 1, __decimals)

        End If

        If __decimals > 0 Then

            ' The point is put back before the last __decimals digits: '350' becomes '3.50', '700'
            ' becomes '7.00', and an empty box ends as '0.00'.
            str = Mid(str, 1, str.Length - __decimals) & "." & Mid(str, str.Length - __decimals + 1, __decimals)

        End If

        ' Writing the result back raises TextChanged, and so AnyChange, once more.
        TX_TEXT.Text = str

    End Sub

    Private Sub TX_Text_TextChanged(sender As Object, e As EventArgs) Handles TX_Text.TextChanged

        RaiseEvent AnyChange(sender)

    End Sub

End Class
