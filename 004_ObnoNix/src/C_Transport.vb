''' <summary>
''' Declares seventeen private String fields and no other members. Every value is held as text,
''' including GUID and the ID_ fields, so any numeric handling must convert them first.
''' </summary>
Public Class C_Transport

    Private GUID As String
    Private LIEFERSCHEIN_NR As String
    Private ABFUHRDATUM As String
    Private ID_DISPOSITION As String
    Private KUBATUR As String
    Private REST_KUBATUR As String
    Private STUCK As String
    Private LKWNR As String
    Private NR_PROT As String
    Private WAGGON_NR As String
    Private BAHNHOF As String
    Private BEMERKUNG As String
    Private ID_ADR_SW As String
    Private ID_VERTRAG_SW As String
    Private MENGE_WERKMASS As String
    Private ID_T_EINHEIT_WERKMASS As String
    Private FREITEXT1 As String

End Class
