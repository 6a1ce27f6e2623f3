''' <summary>
''' Lage der Symbole auf den Symbolblättern einer Symboltabelle. Symbol n steht in Spalte
''' n Mod 24 eines Bandes von fünf Zeilen (Grundbild und bis zu vier Zustände darunter); die Kopien
''' einer Zeile liegen 24 bis 48 Zellen weiter rechts.
''' </summary>
Module Symbol

    Public Structure SMatrix
        Dim xMatrix As Integer
        Dim yMatrix As Integer
    End Structure

    Public Const SymboleProBand As Integer = 24
    Public ReadOnly Matrix As SMatrix() = Matrix_erstellen()

    Private Function Matrix_erstellen() As SMatrix()
        Dim m(1379) As SMatrix
        For n As Integer = 0 To 1379
            m(n).xMatrix = n Mod SymboleProBand
            m(n).yMatrix = (n \ SymboleProBand) * 5
        Next
        Return m
    End Function

End Module
