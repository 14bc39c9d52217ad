''' <summary>
''' Texts of the grid help: column captions by column name (NUMMER, KURZ, ...) and the find panel's
''' option texts. An unknown key gives the key itself, or the fallback given.
''' </summary>
Public Class C_LocStrings
    Private Shared ReadOnly DE As New Dictionary(Of String, String) From {
        {"NUMMER", "Schlüssel"}, {"KURZ", "Kurztext"}, {"SHORT", "Kurztext"}, {"LANG", "Langtext"},
        {"LONG_", "Langtext"}, {"LONG", "Langtext"}, {"BESCHREIBUNG", "Beschreibung"}, {"BEMERKUNG", "Bemerkung"},
        {"GridFindPanelSettings", "Filter Einstellungen"}, {"FindPanelBehavior", "Verhalten:"},
        {"ParserKind", "Suchtext zerlegen:"}, {"FilterCondition", "Filterbedingung:"}, {"Options", "Optionen"},
        {"AllowFindFilter", "Suchfeld erlauben"}, {"AlwaysVisible", "Immer sichtbar"},
        {"ClearFind", "Suchfeld beim Schließen leeren"}, {"HighlightFindResults", "Treffer hervorheben"},
        {"SearchInPreview", "In der Vorschau suchen"}, {"Visibility", "Sichtbarkeit"},
        {"ShowCloseButton", "Schließen-Knopf zeigen"}, {"ShowClearButton", "Leeren-Knopf zeigen"},
        {"ShowFindButton", "Suchen-Knopf zeigen"}, {"ShowNavButtons", "Zurück/Weiter-Knöpfe zeigen"},
        {"Find", "Suche"}, {"FindDelay", "Verzögerung:"}, {"FindFilterColumns", "Suchspalten:"}, {"FindMode", "Modus:"}}

    Public Function GetString(ByVal key As String) As String
        Return GetString(key, key)
    End Function

    Public Function GetString(ByVal key As String, ByVal fallback As String) As String
        Dim text As String = Nothing
        Return If(DE.TryGetValue(key, text), text, fallback)
    End Function
End Class
