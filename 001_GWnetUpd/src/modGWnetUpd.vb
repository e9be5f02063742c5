Module modGWnetUpd

    'Llicència del GemWin antic (la que aquest programa desa en acabar bé una actualització)
    Public pbLlicència() As String
    'Llicència .net (ClauProducte del ValteRen)
    Public pbLlicenciaNet As String = ""

    'Mòduls que té contractats l'empresa
    Public mEmpCostos As Boolean
    Public mEmpCartera As Boolean
    Public mEmpAmortitzacions As Boolean
    Public mEmpSII As Boolean

    ' L'empresa i l'usuari de la llicència del GemWin antic, o Nothing si no n'hi ha.
    Public Function LlicènciaGW() As String()
        Dim xEmpresa As String = GetSetting("GemWin", "Settings", "LlicEmpresa", "")
        If xEmpresa = "" Then Return Nothing
        Return New String() {xEmpresa, GetSetting("GemWin", "Settings", "LlicUsuari", "")}
    End Function

End Module
