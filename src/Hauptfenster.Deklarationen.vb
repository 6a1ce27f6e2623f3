' Declares nested value types for the form: a symbol group holds one main variant plus an array of
' variants, and each variant holds an array of elements with coordinates and a symbol number.
Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form
    'Partielles Formular - zur besseren Übersichtlichkeit

#Region "Deklarationen"


    ''' <summary>
    ''' As a Structure, an SElement is copied by value, so changing a copy leaves the stored element
    ''' unchanged.
    ''' </summary>
    Public Structure SElement
        Dim X As Integer
        Dim Y As Integer
        Dim FlexibleX As Integer
        Dim FlexibleY As Integer
        Dim SymNr As Integer
    End Structure

    Private Structure SGroup
        Dim ID As Integer
        Dim XMLID As Integer
        Dim Name As String
        Dim Icon As Integer
        Dim Clear As Boolean
        Dim NoTabel() As String
        Dim NoTabelGesamt As Integer

    End Structure

    Private Structure SSymbolGroup
        Dim Name As String
        Dim DimensionX As Integer
        Dim DimensionY As Integer
        Dim Flexible As String
        Dim Info As String
        Dim XMLID As Integer
        Dim GroupID As Integer
        Dim SymbolGroupID As Integer
        Dim Clear As Boolean
        ''' <summary>
        ''' One variant kept apart from the Variante array below.
        ''' </summary>
        Dim Main As SVariante
        Dim Variante() As SVariante
        Dim NoTabelSG() As String
        Dim NoTabelGesamtSG As Integer

    End Structure

    Private Structure SVariante
        Dim Rotate As Integer
        ''' <summary>
        ''' This dynamic array is Nothing until it is dimensioned, because structure fields start
        ''' unset.
        ''' </summary>
        Dim Elemente() As SElement
        Dim Clear As Boolean
        Dim RotateID As Integer

    End Structure


#End Region

End Class
