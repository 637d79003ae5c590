''' <summary>
''' Declares clsComputers with no fields, members or behaviour.
''' </summary>
Class clsComputers
End Class
