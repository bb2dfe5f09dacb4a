''' <summary>
''' Declares a class whose body here holds no members or logic.
''' </summary>
Public Class AlarmFaultConfigurationOut1

End Class
