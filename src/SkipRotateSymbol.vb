''' <summary>
''' Maps a symbol number, a rotation angle and an optional skip flag to the symbol number to use
''' instead. SetSkipRotateSymbolnummer fills a module-level table with one 12-slot row per symbol
''' from 0 to 1379. Each slot defaults to the symbol itself, and hand-written rows then cover groups
''' of symbols whose variants swap among themselves. GetSkipRotateSymbolnummer turns the angle and
''' flag into a slot index and reads that slot. The setup sub must run first, because until then the
''' table is Nothing and any lookup fails.
''' </summary>
Module SkipRotateSymbol
    Private Structure SSkipRotateSymbolnummer
        Dim Variante() As Integer
    End Structure

    ''' <summary>
    ''' Indexed by symbol number and read only by GetSkipRotateSymbolnummer; each call to the setup
    ''' sub rebuilds it from scratch.
    ''' </summary>
    Dim SkipRotateSymbolnummer() As SSkipRotateSymbolnummer

    Sub SetSkipRotateSymbolnummer()
        ReDim SkipRotateSymbolnummer(0 To 1379)
        For i = 0 To 1379
            ' Each slot starts as the row's own number, so a symbol without a hand-written row
            ' below maps to itself at every angle and skip setting.
            ReDim SkipRotateSymbolnummer(i).Variante(0 To 11)
            For j = 0 To 11
                SkipRotateSymbolnummer(i).Variante(j) = i
            Next

        Next

        ' 0, 90, 180, 270 ohne Skip
        SkipRotateSymbolnummer(0).Variante = {0, 4, 1, 5, 2, 6, 3, 7, 3, 6, 2, 7}
        ' Each literal replaces the whole row and must keep 12 elements, because the lookup reads
        ' slots 0, 1, 2, 3, 4, 6, 9 and 11. In rows 0 to 7, every value stays inside the group 0
        ' to 7.
        SkipRotateSymbolnummer(1).Variante = {1, 5, 0, 4, 3, 7, 2, 6, 2, 7, 3, 6}
        SkipRotateSymbolnummer(2).Variante = {2, 6, 3, 7, 0, 4, 1, 5, 1, 4, 0, 5}
        SkipRotateSymbolnummer(3).Variante = {3, 7, 2, 6, 1, 5, 0, 4, 0, 5, 1, 4}
        SkipRotateSymbolnummer(4).Variante = {4, 1, 5, 0, 6, 3, 7, 2, 6, 2, 7, 3}
        SkipRotateSymbolnummer(5).Variante = {5, 0, 4, 1, 7, 2, 6, 3, 7, 3, 6, 2}
        SkipRotateSymbolnummer(6).Variante = {6, 3, 7, 2, 5, 1, 4, 0, 4, 0, 5, 1}
        SkipRotateSymbolnummer(7).Variante = {7, 2, 6, 3, 4, 0, 5, 1, 5, 1, 4, 0}


        'im uhrzeigersinn 0, 90, 180, 270 ohne Skip 8...11
        SkipRotateSymbolnummer(8).Variante = {8, 10, 9, 11, 9, 10, 8, 11, 8, 11, 9, 10}
        SkipRotateSymbolnummer(9).Variante = {9, 11, 8, 10, 8, 11, 9, 10, 9, 10, 8, 11}
        SkipRotateSymbolnummer(10).Variante = {10, 9, 11, 8, 10, 8, 11, 9, 11, 9, 10, 8}
        SkipRotateSymbolnummer(11).Variante = {11, 8, 10, 9, 11, 9, 10, 8, 10, 8, 11, 9}

        'im uhrzeigersinn 0, 90, 180, 270 ohne Skip 24...27
        SkipRotateSymbolnummer(24).Variante = {24, 27, 25, 26, 24, 26, 25, 27, 25, 27, 24, 26}
        SkipRotateSymbolnummer(25).Variante = {25, 26, 24, 27, 25, 27, 24, 26, 24, 26, 25, 27}
        SkipRotateSymbolnummer(26).Variante = {26, 24, 27, 25, 27, 24, 26, 25, 26, 25, 27, 24}
        SkipRotateSymbolnummer(27).Variante = {27, 25, 26, 24, 26, 25, 27, 24, 27, 24, 26, 25}

        'ohne Skip 28...31
        SkipRotateSymbolnummer(28).Variante = {28, 31, 29, 30, 29, 31, 28, 30, 28, 30, 29, 31}
        SkipRotateSymbolnummer(29).Variante = {29, 30, 28, 31, 28, 30, 29, 31, 29, 31, 28, 30}
        SkipRotateSymbolnummer(30).Variante = {30, 28, 31, 29, 30, 29, 31, 28, 31, 28, 30, 29}
        SkipRotateSymbolnummer(31).Variante = {31, 29, 30, 28, 31, 28, 30, 29, 30, 29, 31, 28}


        ' 0, 90, 180, 270 ohne Skip
        SkipRotateSymbolnummer(44).Variante = {44, 46, 45, 47, 45, 46, 44, 47, 44, 47, 45, 46}
        SkipRotateSymbolnummer(45).Variante = {45, 47, 44, 46, 44, 47, 45, 46, 45, 46, 44, 47}
        SkipRotateSymbolnummer(46).Variante = {46, 45, 47, 44, 46, 44, 47, 45, 47, 45, 46, 44}
        SkipRotateSymbolnummer(47).Variante = {47, 44, 46, 45, 47, 45, 46, 44, 46, 44, 47, 45}


        'SkipRotateSymbolnummer mit 2 Varianten 0, 180, 0, 180
        SkipRotateSymbolnummer(62).Variante = {62, 63, 62, 63, 62, 63, 62, 63, 62, 63, 62, 63}
        SkipRotateSymbolnummer(63).Variante = {63, 62, 63, 62, 63, 62, 63, 62, 63, 62, 63, 62}

        'SkipRotateSymbolnummer mit 2 Varianten 0, 90, 0, 90
        SkipRotateSymbolnummer(68).Variante = {68, 69, 68, 69, 68, 69, 68, 69, 68, 69, 68, 69}
        SkipRotateSymbolnummer(69).Variante = {69, 68, 69, 68, 69, 68, 69, 68, 69, 68, 69, 68}

        'SkipRotateSymbolnummer mit 2 Varianten 0, 90, 180, 270
        SkipRotateSymbolnummer(70).Variante = {70, 71, 70, 71, 71, 70, 71, 70, 70, 71, 70, 71}
        SkipRotateSymbolnummer(71).Variante = {71, 70, 71, 70, 70, 71, 70, 71, 71, 70, 71, 70}

        ' 0, 90, 180, 270 mit Skip
        SkipRotateSymbolnummer(72).Variante = {72, 74, 75, 73, 73, 75, 74, 72, 74, 72, 73, 75}
        SkipRotateSymbolnummer(73).Variante = {73, 72, 74, 75, 72, 73, 75, 74, 75, 74, 72, 73}
        SkipRotateSymbolnummer(74).Variante = {74, 75, 73, 72, 75, 74, 72, 73, 72, 73, 75, 74}
        SkipRotateSymbolnummer(75).Variante = {75, 73, 72, 74, 74, 72, 73, 75, 73, 75, 74, 72}

        'SkipRotateSymbolnummer mit 4 Varianten 0, 90, 180, 270 mit Skip 76...79
        SkipRotateSymbolnummer(76).Variante = {76, 77, 78, 79, 77, 76, 79, 78, 79, 78, 77, 76}
        SkipRotateSymbolnummer(77).Variante = {77, 78, 79, 76, 76, 79, 78, 77, 78, 77, 76, 79}
        SkipRotateSymbolnummer(78).Variante = {78, 79, 76, 77, 79, 78, 77, 76, 77, 76, 79, 78}
        SkipRotateSymbolnummer(79).Variante = {79, 76, 77, 78, 78, 77, 76, 79, 76, 79, 78, 77}


    End Sub

    Function GetSkipRotateSymbolnummer(synr As Integer, rotaflip As Integer, Optional skip As Boolean = False) As Integer

        ' An angle other than 0, 90, 180 or 270 leaves slot 0. Every row's slot 0 holds the symbol
        ' itself, so such an angle returns synr unchanged.
        Dim myvar As Integer = 0

        ' Without skip, the angles map to slots 0 to 3. Skip adds 4 at 0 and 180 degrees and 8 at
        ' 90 and 270, giving slots 4, 9, 6 and 11.
        If rotaflip = 0 Then
            myvar = 0
            If skip = True Then
                myvar += 4
            End If

        ElseIf rotaflip = 90 Then
            myvar = 1
            If skip = True Then
                myvar += 8
            End If

        ElseIf rotaflip = 180 Then
            myvar = 2
            If skip = True Then
                myvar += 4
            End If

        ElseIf rotaflip = 270 Then
            myvar = 3
            If skip = True Then
                myvar += 8
            End If

        End If

        'tu Rotate Symbole, die es nur einmal gibt
        If synr < 0 Or synr = 4010 Then
            Return synr
        End If

        ' For example, synr 0 at 180 degrees with skip reads slot 6 of row 0, which is 3.
        Return SkipRotateSymbolnummer(synr).Variante(myvar)


    End Function

End Module
