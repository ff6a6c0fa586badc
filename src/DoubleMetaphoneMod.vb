''' <summary>
''' Double Metaphone sound codes, after Lawrence Philips' rules: every word gets a primary and an
''' alternate key of up to 4 characters, and words that sound alike share a key.
''' </summary>
Module DoubleMetaphoneMod

    ''' <summary>The two keys of a word. Secondary equals Primary when no rule gives an alternate.</summary>
    Public Structure DMValue
        Public Primary As String
        Public Secondary As String
    End Structure

    ''' <summary>Works out the Double Metaphone keys of a word</summary>
    ''' <param name="word">The word to encode; case does not matter, and characters that are not letters add nothing</param>
    Public Function DoubleMetaphone(ByVal word As String) As DMValue
        Dim Primary As String = "", Secondary As String = ""
        Dim Upper As String = UCase(word)
        Dim Length As Integer = Upper.Length, Last As Integer = Length - 1, Current As Integer = 0
        ' The spaces let the rules look past the end of the word without running off the string.
        Dim Value As String = Upper & New String(" "c, 8)
        ' Slavic and Germanic words keep some sounds hard that English makes soft.
        Dim SlavoGermanic As Boolean = Upper.Contains("W") Or Upper.Contains("K") Or Upper.Contains("CZ")

        ' The first letter of these pairs is silent at the start of a word.
        If StringAt(Value, 0, 2, "GN|KN|PN|WR|PS") Then Current += 1
        ' An initial X sounds as S, as in "xavier".
        If Value(0) = "X"c Then
            Add(Primary, Secondary, "S")
            Current += 1
        End If

        Do While (Primary.Length < 4 Or Secondary.Length < 4) And Current < Length
            Select Case Value(Current)
                Case "A"c, "E"c, "I"c, "O"c, "U"c, "Y"c
                    ' Vowels count only at the start, all as A.
                    If Current = 0 Then Add(Primary, Secondary, "A")
                    Current += 1
                Case "B"c
                    Add(Primary, Secondary, "P")
                    Current += If(Value(Current + 1) = "B"c, 2, 1)
                Case "Ç"c
                    Add(Primary, Secondary, "S")
                    Current += 1
                Case "C"c
                    If Current > 1 AndAlso Not IsVowel(Value, Length, Current - 2) AndAlso StringAt(Value, Current - 1, 3, "ACH") AndAlso Value(Current + 2) <> "I"c AndAlso _
                            (Value(Current + 2) <> "E"c OrElse StringAt(Value, Current - 2, 6, "BACHER|MACHER")) Then
                        ' Germanic, as in "bacher" and "macher".
                        Add(Primary, Secondary, "K")
                        Current += 2
                    ElseIf Current = 0 AndAlso StringAt(Value, 0, 6, "CAESAR") Then
                        Add(Primary, Secondary, "S")
                        Current += 2
                    ElseIf StringAt(Value, Current, 4, "CHIA") Then
                        ' Italian, as in "chianti".
                        Add(Primary, Secondary, "K")
                        Current += 2
                    ElseIf StringAt(Value, Current, 2, "CH") Then
                        If Current > 0 AndAlso StringAt(Value, Current, 4, "CHAE") Then
                            ' As in "michael".
                            AddEach(Primary, Secondary, "K", "X")
                        ElseIf Current = 0 AndAlso (StringAt(Value, 1, 5, "HARAC|HARIS") OrElse StringAt(Value, 1, 3, "HOR|HYM|HIA|HEM")) AndAlso Not StringAt(Value, 0, 5, "CHORE") Then
                            ' Greek roots at the start, as in "character" and "chorus".
                            Add(Primary, Secondary, "K")
                        ElseIf StringAt(Value, 0, 4, "VAN |VON ") OrElse StringAt(Value, 0, 3, "SCH") OrElse StringAt(Value, Current - 2, 6, "ORCHES|ARCHIT|ORCHID") OrElse _
                                StringAt(Value, Current + 2, 1, "T|S") OrElse ((StringAt(Value, Current - 1, 1, "A|O|U|E") OrElse Current = 0) AndAlso _
                                StringAt(Value, Current + 2, 1, "L|R|N|M|B|H|F|V|W| ")) Then
                            ' Germanic and Greek words, where "ch" sounds as K.
                            Add(Primary, Secondary, "K")
                        ElseIf Current > 0 Then
                            If StringAt(Value, 0, 2, "MC") Then Add(Primary, Secondary, "K") Else AddEach(Primary, Secondary, "X", "K")
                        Else
                            Add(Primary, Secondary, "X")
                        End If
                        Current += 2
                    ElseIf StringAt(Value, Current, 2, "CZ") AndAlso Not StringAt(Value, Current - 2, 4, "WICZ") Then
                        ' As in "czerny".
                        AddEach(Primary, Secondary, "S", "X")
                        Current += 2
                    ElseIf StringAt(Value, Current + 1, 3, "CIA") Then
                        ' As in "focaccia".
                        Add(Primary, Secondary, "X")
                        Current += 3
                    ElseIf StringAt(Value, Current, 2, "CC") AndAlso Not (Current = 1 AndAlso Value(0) = "M"c) Then
                        ' A double C, but not as in "mcclellan".
                        If StringAt(Value, Current + 2, 1, "I|E|H") AndAlso Not StringAt(Value, Current + 2, 2, "HU") Then
                            ' "accident" and "succeed" take KS, Italian "bacci" takes X.
                            If (Current = 1 AndAlso Value(0) = "A"c) OrElse StringAt(Value, Current - 1, 5, "UCCEE|UCCES") Then Add(Primary, Secondary, "KS") Else Add(Primary, Secondary, "X")
                            Current += 3
                        Else
                            Add(Primary, Secondary, "K")
                            Current += 2
                        End If
                    ElseIf StringAt(Value, Current, 2, "CK|CG|CQ") Then
                        Add(Primary, Secondary, "K")
                        Current += 2
                    ElseIf StringAt(Value, Current, 2, "CI|CE|CY") Then
                        ' Italian against English, as in "ciao" and "cent".
                        If StringAt(Value, Current, 3, "CIO|CIE|CIA") Then AddEach(Primary, Secondary, "S", "X") Else Add(Primary, Secondary, "S")
                        Current += 2
                    Else
                        Add(Primary, Secondary, "K")
                        ' Names written apart, as in "mac caffrey" and "mac gregor".
                        If StringAt(Value, Current + 1, 2, " C| Q| G") Then
                            Current += 3
                        ElseIf StringAt(Value, Current + 1, 1, "C|K|Q") AndAlso Not StringAt(Value, Current + 1, 2, "CE|CI") Then
                            Current += 2
                        Else
                            Current += 1
                        End If
                    End If
                Case "D"c
                    If StringAt(Value, Current, 2, "DG") Then
                        If StringAt(Value, Current + 2, 1, "I|E|Y") Then
                            ' As in "edge".
                            Add(Primary, Secondary, "J")
                            Current += 3
                        Else
                            ' As in "edgar".
                            Add(Primary, Secondary, "TK")
                            Current += 2
                        End If
                    Else
                        Add(Primary, Secondary, "T")
                        Current += If(StringAt(Value, Current, 2, "DT|DD"), 2, 1)
                    End If
                Case "F"c
                    Add(Primary, Secondary, "F")
                    Current += If(Value(Current + 1) = "F"c, 2, 1)
                Case "G"c
                    If Value(Current + 1) = "H"c Then
                        If Current > 0 AndAlso Not IsVowel(Value, Length, Current - 1) Then
                            Add(Primary, Secondary, "K")
                        ElseIf Current = 0 Then
                            ' As in "ghislane" and "ghiradelli".
                            If Value(Current + 2) = "I"c Then Add(Primary, Secondary, "J") Else Add(Primary, Secondary, "K")
                        ElseIf (Current > 1 AndAlso StringAt(Value, Current - 2, 1, "B|H|D")) OrElse (Current > 2 AndAlso StringAt(Value, Current - 3, 1, "B|H|D")) OrElse _
                                (Current > 3 AndAlso StringAt(Value, Current - 4, 1, "B|H")) Then
                            ' Parker's rule: silent, as in "hugh" and "bough".
                        ElseIf Current > 2 AndAlso Value(Current - 1) = "U"c AndAlso StringAt(Value, Current - 3, 1, "C|G|L|R|T") Then
                            ' As in "laugh", "cough" and "tough".
                            Add(Primary, Secondary, "F")
                        ElseIf Value(Current - 1) <> "I"c Then
                            Add(Primary, Secondary, "K")
                        End If
                        Current += 2
                    ElseIf Value(Current + 1) = "N"c Then
                        If Current = 1 AndAlso IsVowel(Value, Length, 0) AndAlso Not SlavoGermanic Then
                            AddEach(Primary, Secondary, "KN", "N")
                        ElseIf Not StringAt(Value, Current + 2, 2, "EY") AndAlso Not SlavoGermanic Then
                            ' Not as in "cagney".
                            AddEach(Primary, Secondary, "N", "KN")
                        Else
                            Add(Primary, Secondary, "KN")
                        End If
                        Current += 2
                    ElseIf StringAt(Value, Current + 1, 2, "LI") AndAlso Not SlavoGermanic Then
                        ' As in "tagliaro".
                        AddEach(Primary, Secondary, "KL", "L")
                        Current += 2
                    ElseIf Current = 0 AndAlso (Value(1) = "Y"c OrElse StringAt(Value, 1, 2, "ES|EP|EB|EL|EY|IB|IL|IN|IE|EI|ER")) Then
                        ' "ges", "gep", "gel", "gie" and the like at the start.
                        AddEach(Primary, Secondary, "K", "J")
                        Current += 2
                    ElseIf (StringAt(Value, Current + 1, 2, "ER") OrElse Value(Current + 1) = "Y"c) AndAlso Not StringAt(Value, 0, 6, "DANGER|RANGER|MANGER") AndAlso _
                            Not StringAt(Value, Current - 1, 1, "E|I") AndAlso Not StringAt(Value, Current - 1, 3, "RGY|OGY") Then
                        ' "ger" and "gy".
                        AddEach(Primary, Secondary, "K", "J")
                        Current += 2
                    ElseIf StringAt(Value, Current + 1, 1, "E|I|Y") OrElse StringAt(Value, Current - 1, 4, "AGGI|OGGI") Then
                        ' Italian, as in "biaggi".
                        If StringAt(Value, 0, 4, "VAN |VON ") OrElse StringAt(Value, 0, 3, "SCH") OrElse StringAt(Value, Current + 1, 2, "ET") Then
                            ' Germanic.
                            Add(Primary, Secondary, "K")
                        ElseIf StringAt(Value, Current + 1, 4, "IER ") Then
                            ' Always soft before the French ending.
                            Add(Primary, Secondary, "J")
                        Else
                            AddEach(Primary, Secondary, "J", "K")
                        End If
                        Current += 2
                    Else
                        Add(Primary, Secondary, "K")
                        Current += If(Value(Current + 1) = "G"c, 2, 1)
                    End If
                Case "H"c
                    ' Kept only first or after a vowel, and then only before a vowel.
                    If (Current = 0 OrElse IsVowel(Value, Length, Current - 1)) AndAlso IsVowel(Value, Length, Current + 1) Then
                        Add(Primary, Secondary, "H")
                        Current += 2
                    Else
                        Current += 1
                    End If
                Case "J"c
                    If StringAt(Value, Current, 4, "JOSE") OrElse StringAt(Value, 0, 4, "SAN ") Then
                        ' Spanish, as in "jose" and "san jacinto".
                        If (Current = 0 AndAlso Value(Current + 4) = " "c) OrElse StringAt(Value, 0, 4, "SAN ") Then Add(Primary, Secondary, "H") Else AddEach(Primary, Secondary, "J", "H")
                        Current += 1
                    Else
                        If Current = 0 Then
                            ' "yankelovich" against "jankelowicz".
                            AddEach(Primary, Secondary, "J", "A")
                        ElseIf IsVowel(Value, Length, Current - 1) AndAlso Not SlavoGermanic AndAlso StringAt(Value, Current + 1, 1, "A|O") Then
                            ' Spanish, as in "bajador".
                            AddEach(Primary, Secondary, "J", "H")
                        ElseIf Current = Last Then
                            AddEach(Primary, Secondary, "J", "")
                        ElseIf Not StringAt(Value, Current + 1, 1, "L|T|K|S|N|M|B|Z") AndAlso Not StringAt(Value, Current - 1, 1, "S|K|L") Then
                            Add(Primary, Secondary, "J")
                        End If
                        Current += If(Value(Current + 1) = "J"c, 2, 1)
                    End If
                Case "K"c
                    Add(Primary, Secondary, "K")
                    Current += If(Value(Current + 1) = "K"c, 2, 1)
                Case "L"c
                    If Value(Current + 1) = "L"c Then
                        If (Current = Length - 3 AndAlso StringAt(Value, Current - 1, 4, "ILLO|ILLA|ALLE")) OrElse _
                                ((StringAt(Value, Last - 1, 2, "AS|OS") OrElse StringAt(Value, Last, 1, "A|O")) AndAlso StringAt(Value, Current - 1, 4, "ALLE")) Then
                            ' Spanish, as in "cabrillo" and "gallegos".
                            AddEach(Primary, Secondary, "L", "")
                        Else
                            Add(Primary, Secondary, "L")
                        End If
                        Current += 2
                    Else
                        Add(Primary, Secondary, "L")
                        Current += 1
                    End If
                Case "M"c
                    Add(Primary, Secondary, "M")
                    ' The B is silent in "dumb" and "thumbelina".
                    If (StringAt(Value, Current - 1, 3, "UMB") AndAlso (Current + 1 = Last OrElse StringAt(Value, Current + 2, 2, "ER"))) OrElse Value(Current + 1) = "M"c Then
                        Current += 2
                    Else
                        Current += 1
                    End If
                Case "N"c
                    Add(Primary, Secondary, "N")
                    Current += If(Value(Current + 1) = "N"c, 2, 1)
                Case "Ñ"c
                    Add(Primary, Secondary, "N")
                    Current += 1
                Case "P"c
                    If Value(Current + 1) = "H"c Then
                        Add(Primary, Secondary, "F")
                        Current += 2
                    Else
                        ' The B is dropped too, as in "campbell" and "raspberry".
                        Add(Primary, Secondary, "P")
                        Current += If(StringAt(Value, Current + 1, 1, "P|B"), 2, 1)
                    End If
                Case "Q"c
                    Add(Primary, Secondary, "K")
                    Current += If(Value(Current + 1) = "Q"c, 2, 1)
                Case "R"c
                    If Current = Last AndAlso Not SlavoGermanic AndAlso StringAt(Value, Current - 2, 2, "IE") AndAlso Not StringAt(Value, Current - 4, 2, "ME|MA") Then
                        ' French, as in "rogier", but not "hochmeier".
                        AddEach(Primary, Secondary, "", "R")
                    Else
                        Add(Primary, Secondary, "R")
                    End If
                    Current += If(Value(Current + 1) = "R"c, 2, 1)
                Case "S"c
                    If StringAt(Value, Current - 1, 3, "ISL|YSL") Then
                        ' Silent, as in "island", "isle" and "carlysle".
                        Current += 1
                    ElseIf Current = 0 AndAlso StringAt(Value, 0, 5, "SUGAR") Then
                        AddEach(Primary, Secondary, "X", "S")
                        Current += 1
                    ElseIf StringAt(Value, Current, 2, "SH") Then
                        ' Germanic, as in "holmsheim".
                        If StringAt(Value, Current + 1, 4, "HEIM|HOEK|HOLM|HOLZ") Then Add(Primary, Secondary, "S") Else Add(Primary, Secondary, "X")
                        Current += 2
                    ElseIf StringAt(Value, Current, 3, "SIO|SIA") OrElse StringAt(Value, Current, 4, "SIAN") Then
                        ' Italian and Armenian.
                        If SlavoGermanic Then Add(Primary, Secondary, "S") Else AddEach(Primary, Secondary, "S", "X")
                        Current += 3
                    ElseIf (Current = 0 AndAlso StringAt(Value, 1, 1, "M|N|L|W")) OrElse Value(Current + 1) = "Z"c Then
                        ' "smith" matches "schmidt" and "snider" matches "schneider"; Slavic "sz".
                        AddEach(Primary, Secondary, "S", "X")
                        Current += If(Value(Current + 1) = "Z"c, 2, 1)
                    ElseIf StringAt(Value, Current, 2, "SC") Then
                        If Value(Current + 2) = "H"c Then
                            ' Schlesinger's rule.
                            If StringAt(Value, Current + 3, 2, "OO|ER|EN|UY|ED|EM") Then
                                ' Dutch, as in "school"; "schermerhorn" and "schenker" get both.
                                If StringAt(Value, Current + 3, 2, "ER|EN") Then AddEach(Primary, Secondary, "X", "SK") Else Add(Primary, Secondary, "SK")
                            ElseIf Current = 0 AndAlso Not IsVowel(Value, Length, 3) AndAlso Value(3) <> "W"c Then
                                AddEach(Primary, Secondary, "X", "S")
                            Else
                                Add(Primary, Secondary, "X")
                            End If
                        ElseIf StringAt(Value, Current + 2, 1, "I|E|Y") Then
                            Add(Primary, Secondary, "S")
                        Else
                            Add(Primary, Secondary, "SK")
                        End If
                        Current += 3
                    Else
                        ' Silent at the end in French, as in "resnais" and "artois".
                        If Current = Last AndAlso StringAt(Value, Current - 2, 2, "AI|OI") Then AddEach(Primary, Secondary, "", "S") Else Add(Primary, Secondary, "S")
                        Current += If(StringAt(Value, Current + 1, 1, "S|Z"), 2, 1)
                    End If
                Case "T"c
                    If StringAt(Value, Current, 4, "TION") OrElse StringAt(Value, Current, 3, "TIA|TCH") Then
                        Add(Primary, Secondary, "X")
                        Current += 3
                    ElseIf StringAt(Value, Current, 2, "TH") OrElse StringAt(Value, Current, 3, "TTH") Then
                        ' "thomas", "thames" and Germanic words keep the T.
                        If StringAt(Value, Current + 2, 2, "OM|AM") OrElse StringAt(Value, 0, 4, "VAN |VON ") OrElse StringAt(Value, 0, 3, "SCH") Then Add(Primary, Secondary, "T") Else AddEach(Primary, Secondary, "0", "T")
                        Current += 2
                    Else
                        Add(Primary, Secondary, "T")
                        Current += If(StringAt(Value, Current + 1, 1, "T|D"), 2, 1)
                    End If
                Case "V"c
                    Add(Primary, Secondary, "F")
                    Current += If(Value(Current + 1) = "V"c, 2, 1)
                Case "W"c
                    If StringAt(Value, Current, 2, "WR") Then
                        Add(Primary, Secondary, "R")
                        Current += 2
                    Else
                        ' "wasserman" matches "vasserman", and "uomo" matches "womo".
                        If Current = 0 AndAlso IsVowel(Value, Length, 1) Then
                            AddEach(Primary, Secondary, "A", "F")
                        ElseIf Current = 0 AndAlso StringAt(Value, 0, 2, "WH") Then
                            Add(Primary, Secondary, "A")
                        End If
                        If (Current = Last AndAlso IsVowel(Value, Length, Current - 1)) OrElse StringAt(Value, Current - 1, 5, "EWSKI|EWSKY|OWSKI|OWSKY") OrElse StringAt(Value, 0, 3, "SCH") Then
                            ' "arnow" matches "arnoff".
                            AddEach(Primary, Secondary, "", "F")
                            Current += 1
                        ElseIf StringAt(Value, Current, 4, "WICZ|WITZ") Then
                            ' Polish, as in "filipowicz".
                            AddEach(Primary, Secondary, "TS", "FX")
                            Current += 4
                        Else
                            Current += 1
                        End If
                    End If
                Case "X"c
                    ' Silent at the end in French, as in "breaux".
                    If Not (Current = Last AndAlso (StringAt(Value, Current - 3, 3, "IAU|EAU") OrElse StringAt(Value, Current - 2, 2, "AU|OU"))) Then Add(Primary, Secondary, "KS")
                    Current += If(StringAt(Value, Current + 1, 1, "C|X"), 2, 1)
                Case "Z"c
                    If Value(Current + 1) = "H"c Then
                        ' Chinese pinyin, as in "zhao".
                        Add(Primary, Secondary, "J")
                        Current += 2
                    Else
                        If StringAt(Value, Current + 1, 2, "ZO|ZI|ZA") OrElse (SlavoGermanic AndAlso Current > 0 AndAlso Value(Current - 1) <> "T"c) Then AddEach(Primary, Secondary, "S", "TS") Else Add(Primary, Secondary, "S")
                        Current += If(Value(Current + 1) = "Z"c, 2, 1)
                    End If
                Case Else
                    Current += 1
            End Select
        Loop

        Dim Result As DMValue
        Result.Primary = Left(Primary, 4)
        Result.Secondary = Left(Secondary, 4)
        Return Result

    End Function

    ''' <summary>True when the Count characters of Value at Start are one of the "|"-separated Options</summary>
    Private Function StringAt(ByVal Value As String, ByVal Start As Integer, ByVal Count As Integer, ByVal Options As String) As Boolean
        Return Start >= 0 AndAlso Array.IndexOf(Options.Split("|"c), Value.Substring(Start, Count)) >= 0
    End Function

    ''' <summary>True when the character at Position is a vowel of the word, which is the first Length characters of Value</summary>
    Private Function IsVowel(ByVal Value As String, ByVal Length As Integer, ByVal Position As Integer) As Boolean
        Return Position >= 0 AndAlso Position < Length AndAlso "AEIOUY".IndexOf(Value(Position)) >= 0
    End Function

    ''' <summary>Puts MainCode on the primary key and AlternateCode on the secondary</summary>
    Private Sub AddEach(ByRef Primary As String, ByRef Secondary As String, ByVal MainCode As String, ByVal AlternateCode As String)
        Primary &= MainCode
        Secondary &= AlternateCode
    End Sub

    ''' <summary>Puts the same code on both keys</summary>
    Private Sub Add(ByRef Primary As String, ByRef Secondary As String, ByVal Code As String)
        AddEach(Primary, Secondary, Code, Code)
    End Sub

End Module
