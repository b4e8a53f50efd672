' Builds the readable header of the exported vocabulary document as a run of XML comments appended
' to vocaDOM. createheader reads counters the form has already filled: wcnt for totals and word
' classes, ncnt for levels, tcnt and gcnt for topics, fcnt for group kinds, and groupAll and
' setLang. It sums the topics into four areas and turns each figure into a zero-padded line. Every
' line passes through the shared dataDOM field, which only holds the node just created. The
' counters must be complete before this runs, and because each comment is appended to the document
' itself, the header lands after whatever nodes vocaDOM already holds.
#Region "Imports"

Imports System.Xml

#End Region ' Imports

Partial Public Class FormConvert
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each step creates one comment node and appends it at once, so the output order is exactly
    ''' the statement order, and moving a statement moves its line in the header.
    ''' </summary>
    Private Sub createheader(ByVal par As Integer)

        ' langcnt holds one entry count per language, indexed 0 to 12. tcnte(area, 1) holds summed
        ' entries and tcnte(area, 2) holds summed groups for areas 1 to 4. Index 0 of each
        ' dimension is never filled.
        Dim langcnt(12) As Long, tcnte(4, 2) As Long
        ' Format with "00" pads each part to two digits, so day 3 of month 7 becomes "03.07."
        ' followed by the four-digit year. The parts are joined by hand, so the result is
        ' day.month.year on any machine culture.
        Dim Lastdr As Date = Today.Date
        Dim strLastdr As String = Format(Lastdr.Day, "00") & "." & Format(Lastdr.Month, "00") & "." & Format(Lastdr.Year, "0000")
        ' The time uses the same padding, so 9:05:07 prints as "09:05:07". It is a 24-hour clock
        ' because Hour runs from 0 to 23.
        Dim Lasttm As Date = Now
        Dim strLasttm As String = Format(Lasttm.Hour, "00") & ":" & Format(Lasttm.Minute, "00") & ":" & Format(Lasttm.Second, "00")

        ' Clears the per-language slots before one is filled. The loop does not touch slot 0,
        ' which keeps the zero it got from Dim.
        For i As Integer = 1 To 12
            langcnt(i) = 0
        Next

        ' Only the slot at setLang receives a count, the total in wcnt(0), so every other language
        ' line below prints 00000. A setLang outside 0 to 12 raises an index error here.
        langcnt(setLang) = wcnt(0)

        ' Topics 1 to 7 form area A, 8 to 15 area B, 16 to 19 area C and 20 to 26 area D. For
        ' example, tcnt(16..19) = 10, 20, 30, 40 gives tcnte(3, 1) = 100. Moving a topic between
        ' areas means changing both the entry and the group sums.
        tcnte(1, 1) = tcnt(1) + tcnt(2) + tcnt(3) + tcnt(4) + tcnt(5) + tcnt(6) + tcnt(7)
        tcnte(2, 1) = tcnt(8) + tcnt(9) + tcnt(10) + tcnt(11) + tcnt(12) + tcnt(13) + tcnt(14) + tcnt(15)
        tcnte(3, 1) = tcnt(16) + tcnt(17) + tcnt(18) + tcnt(19)
        tcnte(4, 1) = tcnt(20) + tcnt(21) + tcnt(22) + tcnt(23) + tcnt(24) + tcnt(25) + tcnt(26)

        ' Group totals per area use the same topic ranges as the entry totals above, so both
        ' figures on an area line describe the same topics.
        tcnte(1, 2) = gcnt(1) + gcnt(2) + gcnt(3) + gcnt(4) + gcnt(5) + gcnt(6) + gcnt(7)
        tcnte(2, 2) = gcnt(8) + gcnt(9) + gcnt(10) + gcnt(11) + gcnt(12) + gcnt(13) + gcnt(14) + gcnt(15)
        tcnte(3, 2) = gcnt(16) + gcnt(17) + gcnt(18) + gcnt(19)
        tcnte(4, 2) = gcnt(20) + gcnt(21) + gcnt(22) + gcnt(23) + gcnt(24) + gcnt(25) + gcnt(26)

        ' CreateComment only builds the node, and it becomes part of the output only after
        ' AppendChild. Reassigning dataDOM afterwards does not detach the node already appended,
        ' which is why one field can serve every line.
        dataDOM = vocaDOM.CreateComment(" Extensible Multilingual Vocabulary ")
        vocaDOM.AppendChild(dataDOM)

        ' The text of each comment starts and ends with a space so it does not touch the comment
        ' delimiters; text containing two hyphens in a row, or ending in one, would not form
        ' well-formed XML. With wcnt(0) = 1234 and 57 items in groupAll, this prints 1234 Einträge
        ' and 56 Gruppen. An empty groupAll would print -1.
        dataDOM = vocaDOM.CreateComment(" Esperanto: Vokabular aus Wortprofi " & _
                                                       wcnt(0).ToString & " Einträge, " & _
                                                       (groupAll.Count - 1).ToString & " Gruppen ")
        vocaDOM.AppendChild(dataDOM)

        ' The source and reference lines are fixed text and change only by editing these strings.
        dataDOM = vocaDOM.CreateComment(" Sources: Dictionaries von Langenscheidt, PONS, u.a. ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Internet Dictionaries: ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" * http://de.pons.com/übersetzung ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" * http://depl.dict.cc/ ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" * https://dict.leo.org/ ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" * http://www.woxikon.de/ ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" * http://dict.tu-chemnitz.de/ ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" * http://www.crodict.de/ ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" * http://www.eo-glossary.example/esperanto/ ")
        vocaDOM.AppendChild(dataDOM)

        ' Each language line below pairs a fixed label and stamp with that language's count padded
        ' to five digits. So 42 prints as 00042, and a count above 99999 simply prints wider.
        dataDOM = vocaDOM.CreateComment(" Cynezo plus 6.0 ")
        vocaDOM.AppendChild(dataDOM)
        ' The lines below are not in index order. Deutsch 0, English 1, Francais 2, Espanol 3,
        ' Italiano 4, Portoges 5, Dansk 6, Svenska 7, Ellenika 8, Russkij 9, Polski 10, Hrvatski
        ' 11. A new language line must use its langcnt index, not its position here.
        dataDOM = vocaDOM.CreateComment(" Deutsch : 30.05.2016 : " & langcnt(0).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" English : 30.09.2016 : " & langcnt(1).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Italiano: 30.06.2017 : " & langcnt(4).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Francais: 30.01.2017 : " & langcnt(2).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Espanol : 30.03.2017 : " & langcnt(3).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Portoges: 30.09.2017 : " & langcnt(5).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Ellenika: 30.10.2017 : " & langcnt(8).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Russkij : 30.05.2017 : " & langcnt(9).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Polski  : 30.11.2017 : " & langcnt(10).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Dansk   : 30.12.2017 : " & langcnt(6).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Svenska : 30.07.2017 : " & langcnt(7).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Hrvatski: 30.08.2017 : " & langcnt(11).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        ' Context, Synonyms, Niveaus, Themes, Addition and Groups carry no counter and are written
        ' the same way on every export.
        dataDOM = vocaDOM.CreateComment(" Context : 30.05.2016 ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Synonyms: 30.05.2016 ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Niveaus : 30.05.2016 ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Themes  : 30.05.2016 ")
        vocaDOM.AppendChild(dataDOM)

        dataDOM = vocaDOM.CreateComment(" Addition: 30.11.2016 ")
        vocaDOM.AppendChild(dataDOM)

        dataDOM = vocaDOM.CreateComment(" Groups  : 30.07.2016 ")
        vocaDOM.AppendChild(dataDOM)
        ' LastEdit is the only status line that changes from run to run, built from the date and
        ' time strings computed at the top.
        dataDOM = vocaDOM.CreateComment(" LastEdit: " & strLastdr & " at " & strLasttm)
        vocaDOM.AppendChild(dataDOM)
        ' The task and version lines below are fixed text, written identically on every export.
        dataDOM = vocaDOM.CreateComment(" currTask: Niveaus, Themes ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" nextTask: English, Esperanto ")
        vocaDOM.AppendChild(dataDOM)

        dataDOM = vocaDOM.CreateComment(" Version 1.0 Juli 2009 - November 2009 ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Version 2.0 Januar 2010 - April 2011 ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Version 3.0 November 2011 - Dezember 2013 ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Version 4.0 Januar 2014 - Juni 2015 ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Version 5.0 Februar 2015 - Dezember 2016 ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Version 6.0 Februar 2016 - Dezember 2017 ")
        vocaDOM.AppendChild(dataDOM)

        dataDOM = vocaDOM.CreateComment(" by vocab.author@mail.example ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" vocabauthor/sourceforge.net ")
        vocaDOM.AppendChild(dataDOM)

        ' Each section opens and closes with the same marker text, so a reader of the file sees
        ' the block bracketed by a matching pair.
        dataDOM = vocaDOM.CreateComment(" Wortarten ")
        vocaDOM.AppendChild(dataDOM)
        ' Word-class counts come from wcnt(1) to wcnt(9), one slot per label, while wcnt(0) is the
        ' overall total used earlier. The tab after the leading space indents each entry, and the
        ' padded labels keep the five-digit counts in one column as long as they stay within five
        ' digits.
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Pronomen       " & wcnt(1).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Nomen [ok]     " & wcnt(2).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Verb [ok]      " & wcnt(3).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Adverb [ok]    " & wcnt(4).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Adjektiv [ok]  " & wcnt(5).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Praeposition   " & wcnt(6).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Partikel       " & wcnt(7).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Junktion       " & wcnt(8).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Ausdruck       " & wcnt(9).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Wortarten ")
        vocaDOM.AppendChild(dataDOM)

        dataDOM = vocaDOM.CreateComment(" Niveaus ")
        vocaDOM.AppendChild(dataDOM)
        ' Level counts are read from ncnt(1) to ncnt(7) in label order; ncnt(0) is not printed.
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "A1/basic         " & ncnt(1).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "A2/essential     " & ncnt(2).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "B1/extended      " & ncnt(3).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "B2/comprehensive " & ncnt(4).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "C1/extensive     " & ncnt(5).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "C2/all-embracing " & ncnt(6).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "EX/technical     " & ncnt(7).ToString("00000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Niveaus ")
        vocaDOM.AppendChild(dataDOM)

        dataDOM = vocaDOM.CreateComment(" Themen ")
        vocaDOM.AppendChild(dataDOM)
        ' Area lines print the sums computed at the top, with entries padded to five digits and
        ' groups to three. So tcnte(3, 1) = 100 with tcnte(3, 2) = 7 prints 00100 / 007.
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "A/Privates Leben                       " & tcnte(1, 1).ToString("00000") & " / " & tcnte(1, 2).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "B/Öffentliches Leben                   " & tcnte(2, 1).ToString("00000") & " / " & tcnte(2, 2).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "C/Kultur und Wissenschaften            " & tcnte(3, 1).ToString("00000") & " / " & tcnte(3, 2).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "D/Allgemeine und Strukturelle Begriffe " & tcnte(4, 1).ToString("00000") & " / " & tcnte(4, 2).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        ' Each topic line prints tcnt and gcnt for one topic index, padded to four and two digits.
        ' So tcnt(3) = 57 and gcnt(3) = 4 print 0057 / 04. The letter before the number must agree
        ' with the range that adds this topic into tcnte, or the area line and its topics will not
        ' match.
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "A/01 Herkunft und Sprachen                " & tcnt(1).ToString("0000") & " / " & gcnt(1).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "A/02 Menschlicher Körper und Sinne        " & tcnt(2).ToString("0000") & " / " & gcnt(2).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "A/03 Gesundheit und Medizin               " & tcnt(3).ToString("0000") & " / " & gcnt(3).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "A/04 Psyche, Geist und Verhalten          " & tcnt(4).ToString("0000") & " / " & gcnt(4).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "A/05 Einkaufen, Ernährung und Kleidung    " & tcnt(5).ToString("0000") & " / " & gcnt(5).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "A/06 Wohnen und Haushalt                  " & tcnt(6).ToString("0000") & " / " & gcnt(6).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "A/07 Familie und Privatleben              " & tcnt(7).ToString("0000") & " / " & gcnt(7).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        ' Area B starts at topic 8, the first index summed into tcnte(2, 1) and tcnte(2, 2).
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "B/08 Erziehung und Bildungswesen          " & tcnt(8).ToString("0000") & " / " & gcnt(8).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "B/09 Berufs- und Arbeitswelt              " & tcnt(9).ToString("0000") & " / " & gcnt(9).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "B/10 Freizeit, Unterhaltung und Sport     " & tcnt(10).ToString("0000") & " / " & gcnt(10).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "B/11 Reisen und Gastronomie               " & tcnt(11).ToString("0000") & " / " & gcnt(11).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "B/12 Verkehr und Transport                " & tcnt(12).ToString("0000") & " / " & gcnt(12).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "B/13 Staat, Gesetz und Gesellschaft       " & tcnt(13).ToString("0000") & " / " & gcnt(13).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "B/14 Wirtschaft und Finanzen              " & tcnt(14).ToString("0000") & " / " & gcnt(14).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "B/15 Kommunikation und Medien             " & tcnt(15).ToString("0000") & " / " & gcnt(15).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "C/16 Kunst, Musik und Literatur           " & tcnt(16).ToString("0000") & " / " & gcnt(16).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "C/17 Geschichte, Religion und Philosophie " & tcnt(17).ToString("0000") & " / " & gcnt(17).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "C/18 Erde, Natur und Umwelt               " & tcnt(18).ToString("0000") & " / " & gcnt(18).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "C/19 Naturwissenschaft und Technik        " & tcnt(19).ToString("0000") & " / " & gcnt(19).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        ' Topics 20 to 26 close the list, so tcnt and gcnt must accept indexes up to 26 or these
        ' lines raise an index error.
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "D/20 Raum und Zeit                        " & tcnt(20).ToString("0000") & " / " & gcnt(20).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "D/21 Farben und Formen                    " & tcnt(21).ToString("0000") & " / " & gcnt(21).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "D/22 Menge, Zahlen und Maße               " & tcnt(22).ToString("0000") & " / " & gcnt(22).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "D/23 Eigenschaften und Modalitäten        " & tcnt(23).ToString("0000") & " / " & gcnt(23).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "D/24 Sprachliche Konstrukte               " & tcnt(24).ToString("0000") & " / " & gcnt(24).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "D/25 Funktionswörter                      " & tcnt(25).ToString("0000") & " / " & gcnt(25).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "D/26 Ausdrücke und Wendungen              " & tcnt(26).ToString("0000") & " / " & gcnt(26).ToString("00") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Themen ")
        vocaDOM.AppendChild(dataDOM)

        dataDOM = vocaDOM.CreateComment(" Gruppen ")
        vocaDOM.AppendChild(dataDOM)
        ' Group kinds are counted in fcnt(1) to fcnt(11) and printed with three digits. Each label
        ' begins with the letter or letters used for that kind, such as S for noun synonyms and A
        ' for noun antonyms.
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "F,G/Wortfeld    " & fcnt(1).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "K/Komplement    " & fcnt(2).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "H/Hierarchie    " & fcnt(3).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "S/Synonym Nomen " & fcnt(4).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Y/Synonym Verb  " & fcnt(5).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Z/Synonym Adj   " & fcnt(6).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "X/Synonym Adv   " & fcnt(7).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "A/Antonym Nomen " & fcnt(8).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "U/Antonym Verb  " & fcnt(9).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "V/Antonym Adj   " & fcnt(10).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "W/Antonym Adv   " & fcnt(11).ToString("000") & " ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Gruppen ")
        vocaDOM.AppendChild(dataDOM)

        ' The remarks close the header. Since they are the last nodes appended here, anything the
        ' caller later appends to vocaDOM follows them.
        dataDOM = vocaDOM.CreateComment(" Bemerkungen ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Empty Entries usually are designated by *** (unknown) or ### (not common) ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Empty Entries in Esperanto differ for Nouns (**o), Verbs (**i) and Adjectives (**a) ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" " & vbTab & "Group Members in Format LLLXXXXX[#LLL] (5-digit Index!) ")
        vocaDOM.AppendChild(dataDOM)
        dataDOM = vocaDOM.CreateComment(" Bemerkungen ")
        vocaDOM.AppendChild(dataDOM)

    End Sub
End Class
