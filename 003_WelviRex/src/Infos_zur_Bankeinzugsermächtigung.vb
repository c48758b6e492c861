''' <summary>
''' Information window opened from Registrierungsinformationen; Schliessen closes it.
''' </summary>
Public Class Infos_zur_Bankeinzugsermächtigung

End Class
