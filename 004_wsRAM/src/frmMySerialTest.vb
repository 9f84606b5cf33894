''' <summary>
''' Form class whose body declares no members, handlers or behavior.
''' </summary>
Public Class frmMySerialTest


End Class
