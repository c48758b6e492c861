''' <summary>
''' Print options window; ModuleDefinition keeps a field of this type (_frmDruckOptionen).
''' </summary>
Public Class frmDruckOptionen

End Class
