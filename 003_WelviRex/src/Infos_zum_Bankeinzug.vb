''' <summary>
''' Information window opened from Registrierungsinformationen; Schliessen closes it.
''' </summary>
Public Class Infos_zum_Bankeinzug

End Class
