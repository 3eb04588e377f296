''' <summary>
''' An empty module that declares no fields, methods or other behaviour.
''' </summary>
Module AutoBackup
End Module
