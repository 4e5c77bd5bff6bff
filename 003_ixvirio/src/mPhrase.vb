''' <summary>
''' Builds a random uppercase phrase of one or two words taken from the comma-separated word list
''' resource, with the first word at most 14 characters long.
''' </summary>
Module mPhrase
    Private words() As Object = Split(My.Resources.wordlist & "," & My.Resources.wordlist, ",")
    Function getWord() As String
        Return words(Math.Floor(words.Length * Rnd()))

    End Function
    Function getPhrase() As String
        Randomize()
        Dim wordA As String = getWord()
        Dim wordB As String = ""
        Dim maxlenA As Integer = Len(wordA)

        Randomize()
        Do While maxlenA > 14

            wordA = getWord()
            maxlenA = Len(wordA)
        Loop
        Dim maxlenB As Integer = Len(wordB)
        Dim maxL As Integer
        ' A second, different word is added only when the first word is under 10 characters; for
        ' example, a 6-letter first word leaves room for up to 7 letters.
        If maxlenA < 10 Then

            maxL = 14 - (maxlenA + 1)
            Do While maxlenB = 0 Or maxlenB > maxL Or wordA = wordB
                Randomize()
                wordB = getWord()
                maxlenB = Len(wordB)
            Loop

        End If
        Return Trim(wordA & " " & wordB).ToUpper


    End Function


End Module
