''' <summary>
''' Holds a model's integer code, name and panel string, set by the constructor.
''' </summary>
Public Class Model

    Friend Code As Integer
    Friend Name As String
    Friend Panel As String

    Public Sub New(ByVal code As Integer, ByVal name As String, ByVal panel As String)
        Me.Code = code
        Me.Name = name
        Me.Panel = panel
    End Sub

End Class
