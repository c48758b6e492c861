''' <summary>
''' Integer-backed connection status where Connected is 0 and Disconnected is 1.
''' </summary>
Public Enum InternetConnectionState As Integer
    Connected = 0
    Disconnected = 1
End Enum
