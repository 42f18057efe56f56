''' <summary>
''' Header control that EinfachTextEintragsListe.HeaderControl returns; no members are declared
''' here.
''' </summary>
Public Class EinfachTextEintragHeader

End Class
