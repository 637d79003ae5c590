''' <summary>
''' Mutable holder of four fields: Name, Printers and NetDrives start as empty strings, and Done
''' starts False.
''' </summary>
Public Class clsConsoles
    Friend Name As String = ""
    Friend Printers As String = ""
    Friend NetDrives As String = ""
    Friend Done As Boolean = False
End Class
