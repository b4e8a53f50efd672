' Converts vocabulary entries and text files for export. getWord2 picks one translation of a noun,
' verb or adjective from the shared vocabulary collections pubVocabularyNom, pubVocabularyVer and
' pubVocabularyAdj, using a numeric language code. replaceSpecChars reads a whole UTF-8 file,
' swaps accented Latin, Cyrillic and Greek letters for LaTeX escapes or Latin transliterations,
' and writes the result as ASCII. The two routines share no state; each call runs on its own.
Imports System.Text
Imports System.IO

Partial Module TranslateEsperanto

    ''' <summary>
    ''' Returns the translation of the entry at wordIndex. The entry comes from the noun, verb or
    ''' adjective collection chosen by wordType ("Nom", "Ver" or "Adj"), and the field comes from
    ''' the language code Lang2. For example, getWord2(2, "Ver", 5) yields
    ''' pubVocabularyVer(5)._EngVerb. wordIndex must be a valid position in the chosen collection.
    ''' It is used directly, with no bounds check.
    ''' </summary>
    Private Function getWord2(ByVal Lang2 As Integer, ByVal wordType As String, ByVal wordIndex As Long) As String
        ' Stays empty when Lang2 is outside 1 to 13 or wordType is none of the three recognised
        ' tags, so callers get "" rather than an error for those cases.
        Dim word2 As String = ""
        ' Each language code selects one family of fields, and every branch has the same three-way
        ' test on wordType. Adding a language means adding a matching branch here and the matching
        ' fields in the vocabulary types.
        If Lang2 = 1 Then ' German
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._GerNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._GerVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._GerAdjective
            End If
        ElseIf Lang2 = 2 Then ' English
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._EngNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._EngVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._EngAdjective
            End If
        ElseIf Lang2 = 3 Then ' French
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._FraNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._FraVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._FraAdjective
            End If
        ElseIf Lang2 = 4 Then ' Spanish
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._SpaNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._SpaVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._SpaAdjective
            End If
        ElseIf Lang2 = 5 Then ' Italian
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._ItaNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._ItaVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._ItaAdjective
            End If
        ElseIf Lang2 = 6 Then ' Portuguese
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._PorNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._PorVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._PorAdjective
            End If
        ElseIf Lang2 = 7 Then ' Danish
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._DanNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._DanVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._DanAdjective
            End If
        ElseIf Lang2 = 8 Then ' Swedish
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._SweNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._SweVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._SweAdjective
            End If
        ElseIf Lang2 = 9 Then ' Greek
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._GreNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._GreVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._GreAdjective
            End If
        ElseIf Lang2 = 10 Then ' Russian
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._RusNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._RusVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._RusAdjective
            End If
        ElseIf Lang2 = 11 Then ' Polish
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._PolNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._PolVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._PolAdjective
            End If
        ElseIf Lang2 = 12 Then ' Croatian
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._CroNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._CroVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._CroAdjective
            End If
        ElseIf Lang2 = 13 Then ' Any Other Language
            ' Code 13 reads the _Any* fields, which act as a catch-all slot for a language outside
            ' the twelve named ones.
            If wordType = "Nom" Then
                word2 = pubVocabularyNom(wordIndex)._AnyNomen
            ElseIf wordType = "Ver" Then
                word2 = pubVocabularyVer(wordIndex)._AnyVerb
            ElseIf wordType = "Adj" Then
                word2 = pubVocabularyAdj(wordIndex)._AnyAdjective
            End If
        End If
        ' Holds either the looked-up field value or the initial empty string.
        Return word2

    End Function

    ' --------------------------------------------------------------------------------
    ' Substitute the special characters in the input file with their Latex equivalents 
    ' in the output file.
    ' --------------------------------------------------------------------------------
    Private Sub replaceSpecChars(ByVal inFile As String, ByVal outFile As String)
        ' The input is decoded as UTF-8, so the non-ASCII letters below arrive as single
        ' characters that the Replace calls can match.
        Dim sr As New StreamReader(inFile, System.Text.Encoding.UTF8)
        Dim sw As StreamWriter
        Dim line As String
        Dim c1 As Char
        ' The whole file is read into one string and the reader is closed before the writer opens.
        ' Because of this order, inFile and outFile may name the same path without the writer
        ' clashing with an open reader.
        line = sr.ReadToEnd
        sr.Close()

        ' False overwrites any existing outFile. Encoding.ASCII turns every character that no rule
        ' below has replaced into a question mark, so letters outside these tables are lost in the
        ' output.
        sw = New StreamWriter(outFile, False, Encoding.ASCII)
        ' The legacy Replace below gives Nothing for an empty text, so an empty input stays empty.
        If line = "" Then sw.Close() : Return

        ' c1 is the double-quote character, used to build LaTeX umlaut and diaeresis escapes such
        ' as \"a.
        c1 = Convert.ToChar(34)
        ' Each line starts with the Visual Basic Replace function and continues with
        ' String.Replace on its result. Every replacement text is non-empty and pure ASCII, so
        ' line never turns empty partway through, and no later rule can match text that an earlier
        ' rule produced. Worked example: "Größe" becomes "Gr\"o\ss{}e".
        line = Replace(line, "ä", "\" & c1 & "a").Replace("ö", "\" & c1 & "o").Replace("ü", "\" & c1 & "u").Replace("ß", "\ss{}")
        line = Replace(line, "Ä", "\" & c1 & "A").Replace("Ö", "\" & c1 & "O").Replace("Ü", "\" & c1 & "U")
        line = Replace(line, "à", "\`{a}").Replace("á", "\'{a}").Replace("â", "\^{a}").Replace("ã", "\~{a}").Replace("å", "\r{a}").Replace("æ", "{\ae}")
        line = Replace(line, "è", "\`{e}").Replace("é", "\'{e}").Replace("ê", "\^{e}").Replace("ë", "\" & c1 & "{e}").Replace("ç", "\c{c}")
        line = Replace(line, "ì", "\`{i}").Replace("í", "\'{i}").Replace("î", "\^{i}").Replace("ï", "\" & c1 & "{i}").Replace("ñ", "\~{n}")
        line = Replace(line, "ò", "\`{o}").Replace("ó", "\'{o}").Replace("ô", "\^{o}").Replace("õ", "\~{o}").Replace("ø", "{\o}").Replace("œ", "{\oe}")
        line = Replace(line, "ù", "\`{u}").Replace("ú", "\'{u}").Replace("û", "\^{u}").Replace("ý", "\'{y}").Replace("ÿ", "y")
        line = Replace(line, "À", "\`{A}").Replace("Á", "\'{A}").Replace("Â", "\^{A}").Replace("Ã", "\~{A}").Replace("Å", "\r{A}").Replace("Æ", "{\AE}")
        line = Replace(line, "È", "\`{E}").Replace("É", "\'{E}").Replace("Ê", "\^{E}").Replace("Ë", "\" & c1 & "{E}").Replace("Ç", "\c{C}")
        line = Replace(line, "Ì", "\`{I}").Replace("Í", "\'{I}").Replace("Î", "\^{I}").Replace("Ï", "\" & c1 & "{I}").Replace("Ñ", "\~{N}")
        line = Replace(line, "Ò", "\`{O}").Replace("Ó", "\'{O}").Replace("Ô", "\^{O}").Replace("Õ", "\~{O}").Replace("Ø", "{\O}").Replace("Œ", "{\OE}")
        line = Replace(line, "Ù", "\`{U}").Replace("Ú", "\'{U}").Replace("Û", "\^{U}").Replace("Ý", "\'{Y}").Replace("Ÿ", "Y")

        line = Replace(line, "ā", "\={a}").Replace("ă", "\u{a}").Replace("ą", "\c{a}").Replace("ć", "\'{c}").Replace("ĉ", "\^{c}").Replace("ċ", "\.{c}").Replace("č", "\v{c}")
        line = Replace(line, "ď", "\v{d}").Replace("đ", "\={d}").Replace("ē", "\={e}").Replace("ĕ", "\u{e}").Replace("ė", "\.{e}").Replace("ę", "\c{e}").Replace("ě", "\v{e}")
        line = Replace(line, "ĝ", "\^{g}").Replace("ğ", "\u{g}").Replace("ġ", "\.{g}").Replace("ģ", "\'{g}").Replace("ĥ", "\^{h}").Replace("ħ", "\={h}")
        line = Replace(line, "ĩ", "\~{i}").Replace("ī", "\={i}").Replace("ĭ", "\u{i}").Replace("į", "\c{i}").Replace("ı", "{\i}").Replace("ĵ", "\^{j}").Replace("ķ", "\c{k}")
        line = Replace(line, "ĺ", "\'{l}").Replace("ļ", "\c{l}").Replace("ł", "{\l}").Replace("ń", "\'{n}").Replace("ņ", "\c{n}").Replace("ň", "\v{n}")
        line = Replace(line, "ō", "\={o}").Replace("ŏ", "\u{o}").Replace("ő", "\H{o}").Replace("ŕ", "\'{r}").Replace("ŗ", "\c{r}").Replace("ř", "\v{r}")
        line = Replace(line, "ś", "\'{s}").Replace("ŝ", "\^{s}").Replace("ş", "\c{s}").Replace("ș", "\c{s}").Replace("š", "\v{s}").Replace("ţ", "\c{t}").Replace("ț", "\c{t}").Replace("ť", "\v{t}").Replace("ŧ", "\={t}")
        line = Replace(line, "ũ", "\~{u}").Replace("ū", "\={u}").Replace("ŭ", "\u{u}").Replace("ů", "\r{u}").Replace("ű", "\H{u}").Replace("ų", "\c{u}")
        line = Replace(line, "ŵ", "\^{w}").Replace("ŷ", "\^{y}").Replace("ź", "\'{z}").Replace("ż", "\.{z}").Replace("ž", "\v{z}")
        line = Replace(line, "Ā", "\={A}").Replace("Ă", "\u{A}").Replace("Ą", "\c{A}").Replace("Ć", "\'{C}").Replace("Ĉ", "\^{C}").Replace("Ċ", "\.{C}").Replace("Č", "\v{C}")
        line = Replace(line, "Ď", "\v{D}").Replace("Đ", "\={D}").Replace("Ē", "\={E}").Replace("Ĕ", "\u{E}").Replace("Ė", "\.{E}").Replace("Ę", "\c{E}").Replace("Ě", "\v{E}")
        line = Replace(line, "Ĝ", "\^{G}").Replace("Ğ", "\u{G}").Replace("Ġ", "\.{G}").Replace("Ģ", "\c{G}").Replace("Ĥ", "\^{H}").Replace("Ħ", "\={H}")
        line = Replace(line, "Ĩ", "\~{I}").Replace("Ī", "\={I}").Replace("Ĭ", "\u{I}").Replace("Į", "\c{I}").Replace("İ", "\.{I}").Replace("Ĵ", "\^{J}").Replace("Ķ", "\c{K}")
        line = Replace(line, "Ĺ", "\'{L}").Replace("Ļ", "\c{L}").Replace("Ľ", "\v{L}").Replace("Ŀ", "\.{L}").Replace("Ł", "{\L}").Replace("Ń", "\'{N}").Replace("Ņ", "\c{N}").Replace("Ň", "\v{N}")
        line = Replace(line, "Ō", "\={O}").Replace("Ŏ", "\u{O}").Replace("Ő", "\H{O}").Replace("Ŕ", "\'{R}").Replace("Ŗ", "\c{R}").Replace("Ř", "\v{R}")
        line = Replace(line, "Ś", "\'{S}").Replace("Ŝ", "\^{S}").Replace("Ş", "\c{S}").Replace("Ș", "\c{S}").Replace("Š", "\v{S}").Replace("Ţ", "\c{T}").Replace("Ț", "\c{T}").Replace("Ť", "\v{T}").Replace("Ŧ", "\={T}")
        line = Replace(line, "Ũ", "\~{U}").Replace("Ū", "\={U}").Replace("Ŭ", "\u{U}").Replace("Ů", "\r{U}").Replace("Ű", "\H{U}").Replace("Ų", "\c{U}")
        line = Replace(line, "Ŵ", "\^{W}").Replace("Ŷ", "\^{Y}").Replace("Ź", "\'{Z}").Replace("Ż", "\.{Z}").Replace("Ž", "\v{Z}")

        ' Russian Cyrillic is transliterated letter by letter rather than escaped. Multi-letter
        ' outputs include "ж"→"zh" and "щ"→"shch", so "щи" becomes "shchi". The hard and soft
        ' signs become the markers p2 and p1, and "э" becomes e1. "ё" and "й" are the only
        ' lowercase letters here that get LaTeX accent escapes.
        line = Replace(line, "а", "a").Replace("б", "b").Replace("в", "v").Replace("г", "g").Replace("д", "d")
        line = Replace(line, "е", "e").Replace("ё", "\" & c1 & "e").Replace("ж", "zh").Replace("з", "z").Replace("и", "i").Replace("й", "\u{i}")
        line = Replace(line, "к", "k").Replace("л", "l").Replace("м", "m").Replace("н", "n").Replace("о", "o")
        line = Replace(line, "п", "p").Replace("р", "r").Replace("с", "s").Replace("т", "t").Replace("у", "u")
        line = Replace(line, "ф", "f").Replace("х", "kh").Replace("ц", "ts").Replace("ч", "ch").Replace("ш", "sh").Replace("щ", "shch")
        line = Replace(line, "ъ", "p2").Replace("ы", "y").Replace("ь", "p1").Replace("э", "e1").Replace("ю", "yu").Replace("я", "ya")
        line = Replace(line, "А", "A").Replace("Б", "B").Replace("В", "V").Replace("Г", "G").Replace("Д", "D")
        line = Replace(line, "Е", "E").Replace("Ё", "\" & c1 & "E").Replace("Ж", "Zh").Replace("З", "Z").Replace("И", "I").Replace("Й", "\U{I}")
        line = Replace(line, "К", "K").Replace("Л", "L").Replace("М", "M").Replace("Н", "N").Replace("О", "O")
        line = Replace(line, "П", "P").Replace("Р", "R").Replace("С", "S").Replace("Т", "T").Replace("У", "U")
        line = Replace(line, "Ф", "F").Replace("Х", "Kh").Replace("Ц", "Ts").Replace("Ч", "Ch").Replace("Ш", "Sh").Replace("Щ", "Shch")
        line = Replace(line, "Ъ", "P2").Replace("Ы", "Y").Replace("Ь", "P1").Replace("Э", "E1").Replace("Ю", "Yu").Replace("Я", "Ya")

        ' The other Cyrillic letters mix plain transliterations ("љ"→"lj", "ј"→"j") with numbered
        ' markers such as e2, d3, i1, c1 and d2. Some letters become LaTeX commands that assume a
        ' Cyrillic-aware font setup, for example \cyryi and \`{\cyre}.
        line = Replace(line, "ѐ", "\`{\cyre}").Replace("ђ", "dj").Replace("ѓ", "\'g").Replace("є", "e2").Replace("ѕ", "d3")
        line = Replace(line, "і", "i1").Replace("ї", "\cyryi").Replace("ј", "j").Replace("љ", "lj").Replace("њ", "nj")
        line = Replace(line, "ћ", "c1").Replace("ќ", "\'k").Replace("ѝ", "\`{\cyri}").Replace("ў", "\U{\cyru}").Replace("џ", "d2")
        line = Replace(line, "Ѐ", "\`{\CYRE}").Replace("Ђ", "Dj").Replace("Ѓ", "\'G").Replace("Є", "E2").Replace("Ѕ", "D3")
        line = Replace(line, "І", "I1").Replace("Ї", "\CYRYI").Replace("Ј", "J").Replace("Љ", "Lj").Replace("Њ", "Nj")
        line = Replace(line, "Ћ", "C1").Replace("Ќ", "\'K").Replace("Ѝ", "\`{\CYRI}").Replace("Ў", "\U{\CYRU}").Replace("Џ", "D2")

        ' Greek is mapped one letter to one Latin letter, following a keyboard-style scheme rather
        ' than phonetic spelling: θ→j, χ→q, ψ→y and ω→w. Final sigma ς becomes c, while σ becomes
        ' s.
        line = Replace(line, "α", "a").Replace("β", "b").Replace("γ", "g").Replace("δ", "d").Replace("ε", "e")
        line = Replace(line, "ζ", "z").Replace("η", "h").Replace("θ", "j").Replace("ι", "i").Replace("κ", "k")
        line = Replace(line, "λ", "l").Replace("μ", "m").Replace("ν", "n").Replace("ξ", "x").Replace("ο", "o")
        line = Replace(line, "π", "p").Replace("ρ", "r").Replace("ς", "c").Replace("σ", "s").Replace("τ", "t")
        line = Replace(line, "υ", "u").Replace("φ", "f").Replace("χ", "q").Replace("ψ", "y").Replace("ω", "w")
        line = Replace(line, "Α", "A").Replace("Β", "B").Replace("Γ", "G").Replace("Δ", "D").Replace("Ε", "E")
        line = Replace(line, "Ζ", "Z").Replace("Η", "H").Replace("Θ", "J").Replace("Ι", "I").Replace("Κ", "K")
        line = Replace(line, "Λ", "L").Replace("Μ", "M").Replace("Ν", "N").Replace("Ξ", "X").Replace("Ο", "O")
        line = Replace(line, "Π", "P").Replace("Ρ", "R").Replace("Σ", "S").Replace("Τ", "T")
        line = Replace(line, "Υ", "U").Replace("Φ", "F").Replace("Χ", "Q").Replace("Ψ", "Y").Replace("Ω", "W")
        ' Letters with tonos drop the accent and gain a leading apostrophe, so "ά" becomes "'a".
        ' This runs after the plain Greek rules, but those rules never match the accented forms,
        ' so the order does not change the result.
        line = Replace(line, "ά", "'a").Replace("έ", "'e").Replace("ή", "'h").Replace("ί", "'i").Replace("ό", "'o").Replace("ύ", "'u").Replace("ώ", "'w")
        line = Replace(line, "Ά", "'A").Replace("Έ", "'E").Replace("Ή", "'H").Replace("Ί", "'I").Replace("Ό", "'O").Replace("Ύ", "'U").Replace("Ώ", "'W")
        ' Letters with dialytika get the bare double-quote character from c1 as a prefix, with no
        ' backslash, and "ΐ" gets a quote plus an apostrophe. For example, "ϊ" becomes the two
        ' characters "i with a leading double quote.
        line = Replace(line, "ϊ", c1 & "i").Replace("ΐ", c1 & "'i").Replace("ϋ", c1 & "u").Replace("ΰ", c1 & "'u").Replace("Ϊ", c1 & "I").Replace("Ϋ", c1 & "U")

        ' The fully substituted text is written in one piece. Any character still outside ASCII is
        ' replaced by the encoder, as noted where the writer is created.
        sw.Write(line)
        sw.Close()

    End Sub

End Module
