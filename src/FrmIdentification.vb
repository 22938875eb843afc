''' <summary>
''' Public class whose body here declares no fields, methods or event handlers.
''' </summary>
Public Class FrmIdentification

End Class
