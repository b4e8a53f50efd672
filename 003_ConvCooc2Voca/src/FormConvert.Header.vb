Imports System.Xml

Partial Public Class FormConvert
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' dataDOM is only a scratch holder for the comment node being appended. It is overwritten each
	''' time and keeps nothing between calls.
	''' </summary>
	Dim dataDOM As Object


	''' <summary>
	''' Appends the file's header as a run of comment nodes directly under the document, in the
	''' order written here. A comment appended after the root element still lands after it, so this
	''' must run before the root element is added. vocaDOM must exist, and the count arrays must
	''' reach the highest index read below.
	''' </summary>
	Private Sub createheader(par As Integer)
		'
		' Erzeugen des KopfEintrags
		'
		Dim langcnt(12), countTopic(4, 2) As Long
		' Gives dd.MM.yyyy, e.g. 5 March 2018 becomes "05.03.2018". Date and time are read
		' separately, so a run at midnight can pair one day's date with the next day's time.
		Dim zdat As Date = Date.Today.Date
		' The date is built from its numeric parts with the two-digit pad, so the dots and the
		' day-month-year order stay the same whatever date format the machine uses.
		Dim zdt As String = Format(zdat.Day, "00") & "." & Format(zdat.Month, "00") & "." & Format(zdat.Year, "0000")
		Dim ztim As Date = Now()
		' Hour runs 0 to 23, so the time is in 24-hour form; for example 9:05:07 in the evening
		' gives "21:05:07".
		Dim zt As String = Format(ztim.Hour, "00") & ":" & Format(ztim.Minute, "00") & ":" & Format(ztim.Second, "00")
		Dim z As Integer

		' langcnt is a local array created on each call, so every slot is already zero on entry.
		' This loop starts at 1 and leaves slot 0 alone, which matters only when setLang is 0,
		' because that slot is then filled just below.
		For z = 1 To 12
			langcnt(z) = 0
		Next
		' Only the current language's slot gets the total. The other slots keep whatever value
		' they already hold.
		langcnt(setLang) = wcnt(0)

		' Sums each topic area over its numbered topics: A is 1-7, B is 8-15, C is 16-19, D is
		' 20-26. Column 1 holds entry counts and column 2 holds group counts. If topic numbering
		' changes, these ranges and the topic lines below must change with it.
		countTopic(1, 1) = tcnt(1) + tcnt(2) + tcnt(3) + tcnt(4) + tcnt(5) + tcnt(6) + tcnt(7)
		' Area B has eight topics, one more than A. For example, eight topics of 10 entries each
		' give countTopic(2, 1) = 80.
		countTopic(2, 1) = tcnt(8) + tcnt(9) + tcnt(10) + tcnt(11) + tcnt(12) + tcnt(13) + tcnt(14) + tcnt(15)
		' Area C is the smallest area, with only four topics.
		countTopic(3, 1) = tcnt(16) + tcnt(17) + tcnt(18) + tcnt(19)
		countTopic(4, 1) = tcnt(20) + tcnt(21) + tcnt(22) + tcnt(23) + tcnt(24) + tcnt(25) + tcnt(26)
		' gcnt is summed over exactly the same topic ranges as tcnt above, so both numbers on an
		' area line cover the same topics. A range change must be made in both blocks.
		countTopic(1, 2) = gcnt(1) + gcnt(2) + gcnt(3) + gcnt(4) + gcnt(5) + gcnt(6) + gcnt(7)
		countTopic(2, 2) = gcnt(8) + gcnt(9) + gcnt(10) + gcnt(11) + gcnt(12) + gcnt(13) + gcnt(14) + gcnt(15)
		countTopic(3, 2) = gcnt(16) + gcnt(17) + gcnt(18) + gcnt(19)
		' Row 0 and column 0 of countTopic are never written or read; only rows 1 to 4 and columns
		' 1 to 2 are used.
		countTopic(4, 2) = gcnt(20) + gcnt(21) + gcnt(22) + gcnt(23) + gcnt(24) + gcnt(25) + gcnt(26)

		' Kopfeintrag: Generierung ermitteln -------------------
		'
		dataDOM = vocaDOM.CreateComment(" Extensible Multilingual Vocabulary ")
		' Each node is appended to the document itself, not to an element, so every header line
		' becomes a top-level sibling. This title line comes first because it is appended first.
		vocaDOM.AppendChild(dataDOM)
		' wcnt(0) is raised once for each registered word of any of the ten types. groupAll.Count
		' - 1 leaves out entry 0, which checkgroup never matches. For example, 1500 words and a
		' Count of 201 read "1500 Einträge, 200 Gruppen". These two numbers are printed unpadded.
		dataDOM = vocaDOM.CreateComment(" Esperanto: Vokabular aus Wortprofi " & wcnt(0).ToString & " Einträge, " & (groupAll.Count - 1).ToString & " Gruppen ")
		vocaDOM.AppendChild(dataDOM)
		' The source lines up to the next language block are fixed text; changing them alters only
		' the header, not the vocabulary data.
		dataDOM = vocaDOM.CreateComment(" Sources: Dictionaries von Langenscheidt, PONS, u.a. ")
		vocaDOM.AppendChild(dataDOM)
		' Each following source line starts with " * ", so the list can be read as items under
		' this heading.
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
		dataDOM = vocaDOM.CreateComment(" * http://www.esperanto-lexicon.example/esperanto/ ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Cynezo plus 6.0 ")
		vocaDOM.AppendChild(dataDOM)
		' The language lines follow a fixed display order, not index order. m indices are 0
		' Deutsch, 1 English, 2 Francais, 3 Espanol, 4 Italiano, 5 Portoges, 6 Dansk, 7 Svenska, 8
		' Ellenika, 9 Russkij, 10 Polski, 11 Hrvatski. setLang must use this numbering. "00000"
		' pads, so 1234 prints "01234", while values above 99999 print wider and break the column.
		dataDOM = vocaDOM.CreateComment(" Deutsch : xx.xx.2018 : " & langcnt(0).ToString("00000") & " ")
		' Only the slot equal to setLang is nonzero, so exactly one language line shows a count
		' and the others show "00000".
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" English : xx.xx.2018 : " & langcnt(1).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		' Italiano is printed third but reads slot 4. The display order and the index order differ
		' here, so adding a language means choosing both a slot and a position.
		dataDOM = vocaDOM.CreateComment(" Italiano: xx.xx.2018 : " & langcnt(4).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Francais: xx.xx.2018 : " & langcnt(2).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Espanol : xx.xx.2018 : " & langcnt(3).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Portoges: xx.xx.2018 : " & langcnt(5).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		' Ellenika, Russkij and Polski (slots 8 to 10) are printed before Dansk and Svenska (slots
		' 6 and 7).
		dataDOM = vocaDOM.CreateComment(" Ellenika: xx.xx.2018 : " & langcnt(8).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Russkij : xx.xx.2018 : " & langcnt(9).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Polski  : xx.xx.2018 : " & langcnt(10).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Dansk   : xx.xx.2018 : " & langcnt(6).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Svenska : xx.xx.2018 : " & langcnt(7).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		' Hrvatski reads slot 11. Slot 12 of langcnt is cleared above but is not printed by any
		' line.
		dataDOM = vocaDOM.CreateComment(" Hrvatski: xx.xx.2018 : " & langcnt(11).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		' The six lines from Context to Groups show a label and fixed text only; no counter feeds
		' them.
		dataDOM = vocaDOM.CreateComment(" Context : xx.xx.2018 ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Synonyms: xx.xx.2018 ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Niveaus : xx.xx.2018 ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Themes  : xx.xx.2018 ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Addition: xx.xx.2018 ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Groups  : xx.xx.2018 ")
		vocaDOM.AppendChild(dataDOM)
		' This is the only history line with a real time stamp. The other dates are fixed text.
		dataDOM = vocaDOM.CreateComment(" LastEdit: " & zdt & " at " & zt)
		' The stamp combines the two strings built at the start, for example " LastEdit:
		' 05.03.2018 at 21:05:07". It is the only line whose text changes from run to run without
		' a counter.
		vocaDOM.AppendChild(dataDOM)
		' The task and version lines that follow are fixed text, appended in the order shown.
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
		dataDOM = vocaDOM.CreateComment(" Version 6.0 Februar 2016 - Dezember 2018 ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" by vocabauthor@mail.example ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" vocabauthor/project.example ")
		vocaDOM.AppendChild(dataDOM)
		' This text opens the part-of-speech section. The identical text closes it further down,
		' so opener and closer can be told apart only by their position.
		dataDOM = vocaDOM.CreateComment(" Wortarten ")
		vocaDOM.AppendChild(dataDOM)
		' Part-of-speech lines read wcnt 1 to 10 in this order. Each section is opened and closed
		' by the same marker comment, so keep the marker pairs intact when adding lines.
		dataDOM = vocaDOM.CreateComment(" 	Pronomen       " & wcnt(1).ToString("00000") & " ")
		' wcnt(1) is the pronoun count that registerword raises for marker(1). Indices 1 to 10
		' here match markers 1 to 10 in that method.
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	Nomen [ok]     " & wcnt(2).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	Verb [ok]      " & wcnt(3).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	Adverb [ok]    " & wcnt(4).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	Adjektiv [ok]  " & wcnt(5).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	Praeposition   " & wcnt(6).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	Partikel       " & wcnt(7).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	Junktion       " & wcnt(8).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	Ausdruck       " & wcnt(9).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		' Kookkurrenz reads wcnt(10), the last word type. Together with the nine lines above, this
		' accounts for the total in wcnt(0) printed earlier.
		dataDOM = vocaDOM.CreateComment(" 	Kookkurrenz    " & wcnt(10).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		' This closer must follow the last part-of-speech line. Removing it leaves the section
		' unclosed for anything reading the markers in pairs.
		dataDOM = vocaDOM.CreateComment(" Wortarten ")
		vocaDOM.AppendChild(dataDOM)

		' Level lines read ncnt 1 to 7 from A1 through EX.
		dataDOM = vocaDOM.CreateComment(" Niveaus ")
		' The level lines sit between two " Niveaus " markers, like the part-of-speech section.
		vocaDOM.AppendChild(dataDOM)
		' ncnt(1) counts only words whose level is exactly "A1". A level with a trailing blank
		' from a setting line is counted nowhere.
		dataDOM = vocaDOM.CreateComment(" 	A1/basic         " & ncnt(1).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	A2/essential     " & ncnt(2).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	B1/extended      " & ncnt(3).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	B2/comprehensive " & ncnt(4).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	C1/extensive     " & ncnt(5).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	C2/all-embracing " & ncnt(6).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		' ncnt(7) collects every level starting with "E", so all such levels share this one line.
		dataDOM = vocaDOM.CreateComment(" 	EX/technical     " & ncnt(7).ToString("00000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Niveaus ")
		vocaDOM.AppendChild(dataDOM)
		' The " Themen " pair encloses both the four area totals and the 26 single topic lines.
		dataDOM = vocaDOM.CreateComment(" Themen ")
		vocaDOM.AppendChild(dataDOM)
		' Area totals pad to 5 digits for entries and 3 for groups. Single topics below pad to 4
		' and 2. Larger counts widen the line instead of being cut.
		dataDOM = vocaDOM.CreateComment(" 	A/Privates Leben                       " & countTopic(1, 1).ToString("00000") & " / " & countTopic(1, 2).ToString("000") & " ")
		' Row 1 gives entries, then groups, for area A. For example, 345 entries and 12 groups
		' read "00345 / 012".
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	B/Öffentliches Leben                   " & countTopic(2, 1).ToString("00000") & " / " & countTopic(2, 2).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	C/Kultur und Wissenschaften            " & countTopic(3, 1).ToString("00000") & " / " & countTopic(3, 2).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		' Area D's group total uses the three-digit pad, so up to 999 groups keep the column
		' aligned.
		dataDOM = vocaDOM.CreateComment(" 	D/Allgemeine und Strukturelle Begriffe " & countTopic(4, 1).ToString("00000") & " / " & countTopic(4, 2).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		' Each topic line pairs tcnt(n) with gcnt(n) for the same topic number n, from 1 to 26.
		dataDOM = vocaDOM.CreateComment(" 	A/01 Herkunft und Sprachen                " & tcnt(1).ToString("0000") & " / " & gcnt(1).ToString("00") & " ")
		' For example, tcnt(1) = 87 and gcnt(1) = 3 give "0087 / 03". The four-digit and two-digit
		' pads are narrower than on the area lines, since these are single topics.
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	A/02 Menschlicher Körper und Sinne        " & tcnt(2).ToString("0000") & " / " & gcnt(2).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	A/03 Gesundheit und Medizin               " & tcnt(3).ToString("0000") & " / " & gcnt(3).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	A/04 Psyche, Geist und Verhalten          " & tcnt(4).ToString("0000") & " / " & gcnt(4).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	A/05 Einkaufen, Ernährung und Kleidung    " & tcnt(5).ToString("0000") & " / " & gcnt(5).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	A/06 Wohnen und Haushalt                  " & tcnt(6).ToString("0000") & " / " & gcnt(6).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	A/07 Familie und Privatleben              " & tcnt(7).ToString("0000") & " / " & gcnt(7).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		' Topic 8 is the first B topic, matching the start of countTopic row 2. The letter before
		' each slash must agree with the area ranges summed above.
		dataDOM = vocaDOM.CreateComment(" 	B/08 Erziehung und Bildungswesen          " & tcnt(8).ToString("0000") & " / " & gcnt(8).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	B/09 Berufs- und Arbeitswelt              " & tcnt(9).ToString("0000") & " / " & gcnt(9).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	B/10 Freizeit, Unterhaltung und Sport     " & tcnt(10).ToString("0000") & " / " & gcnt(10).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	B/11 Reisen und Gastronomie               " & tcnt(11).ToString("0000") & " / " & gcnt(11).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	B/12 Verkehr und Transport                " & tcnt(12).ToString("0000") & " / " & gcnt(12).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	B/13 Staat, Gesetz und Gesellschaft       " & tcnt(13).ToString("0000") & " / " & gcnt(13).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	B/14 Wirtschaft und Finanzen              " & tcnt(14).ToString("0000") & " / " & gcnt(14).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	B/15 Kommunikation und Medien             " & tcnt(15).ToString("0000") & " / " & gcnt(15).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		' Topic 16 opens area C, matching countTopic row 3.
		dataDOM = vocaDOM.CreateComment(" 	C/16 Kunst, Musik und Literatur           " & tcnt(16).ToString("0000") & " / " & gcnt(16).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	C/17 Geschichte, Religion und Philosophie " & tcnt(17).ToString("0000") & " / " & gcnt(17).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	C/18 Erde, Natur und Umwelt               " & tcnt(18).ToString("0000") & " / " & gcnt(18).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	C/19 Naturwissenschaft und Technik        " & tcnt(19).ToString("0000") & " / " & gcnt(19).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		' Topic 20 opens area D, matching countTopic row 4.
		dataDOM = vocaDOM.CreateComment(" 	D/20 Raum und Zeit                        " & tcnt(20).ToString("0000") & " / " & gcnt(20).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	D/21 Farben und Formen                    " & tcnt(21).ToString("0000") & " / " & gcnt(21).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	D/22 Menge, Zahlen und Maße               " & tcnt(22).ToString("0000") & " / " & gcnt(22).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	D/23 Eigenschaften und Modalitäten        " & tcnt(23).ToString("0000") & " / " & gcnt(23).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	D/24 Sprachliche Konstrukte               " & tcnt(24).ToString("0000") & " / " & gcnt(24).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	D/25 Funktionswörter                      " & tcnt(25).ToString("0000") & " / " & gcnt(25).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)
		' Topic 26 is the highest code that checkword accepts without a message, so tcnt and gcnt
		' must reach index 26.
		dataDOM = vocaDOM.CreateComment(" 	D/26 Ausdrücke und Wendungen              " & tcnt(26).ToString("0000") & " / " & gcnt(26).ToString("00") & " ")
		vocaDOM.AppendChild(dataDOM)

		' This closes the topic section, and the group section opens directly after it.
		dataDOM = vocaDOM.CreateComment(" Themen ")
		vocaDOM.AppendChild(dataDOM)
		' The group-kind lines report fcnt, which checkgroup raises once for each new group
		' according to its first letter.
		dataDOM = vocaDOM.CreateComment(" Gruppen ")
		vocaDOM.AppendChild(dataDOM)
		' Group kind lines read fcnt 1 to 11, with the kind's letter code shown before the slash.
		dataDOM = vocaDOM.CreateComment(" 	F,G,C,D/Wortfeld" & fcnt(1).ToString("000") & " ")
		' The label is exactly 16 characters, so the count follows without a blank and lines up
		' with the other kinds. For example, 7 groups give "007".
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	K/Komplement    " & fcnt(2).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	H/Hierarchie    " & fcnt(3).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	S/Synonym Nomen " & fcnt(4).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	Y/Synonym Verb  " & fcnt(5).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	Z/Synonym Adj   " & fcnt(6).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	X/Synonym Adv   " & fcnt(7).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		' The letter A here is a group kind, counted in fcnt(8). It is unrelated to topic area A
		' above.
		dataDOM = vocaDOM.CreateComment(" 	A/Antonym Nomen " & fcnt(8).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	U/Antonym Verb  " & fcnt(9).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	V/Antonym Adj   " & fcnt(10).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		' W reads fcnt(11), the last kind. Group IDs starting with any letter not listed are
		' counted on none of these lines.
		dataDOM = vocaDOM.CreateComment(" 	W/Antonym Adv   " & fcnt(11).ToString("000") & " ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" Gruppen ")
		vocaDOM.AppendChild(dataDOM)

		' The remarks section holds fixed explanatory notes only; no counter is read from here to
		' the end.
		dataDOM = vocaDOM.CreateComment(" Bemerkungen ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	Empty Entries usually are designated by *** (unknown) or ### (not common) ")
		vocaDOM.AppendChild(dataDOM)
		dataDOM = vocaDOM.CreateComment(" 	Empty Entries in Esperanto differ for Nouns (**o), Verbs (**i) and Adjectives (**a) ")
		vocaDOM.AppendChild(dataDOM)
		' The five-digit index in this note matches checkgroup, which pads each stored member
		' index with Format(index, "00000").
		dataDOM = vocaDOM.CreateComment(" 	Group Members in Format LLLXXXXX[#LLL] (5-digit Index!) ")
		vocaDOM.AppendChild(dataDOM)
		' This closing marker is the last node appended. Whatever the caller appends next, such as
		' the root element, follows it in the document.
		dataDOM = vocaDOM.CreateComment(" Bemerkungen ")
		vocaDOM.AppendChild(dataDOM)

	End Sub


End Class
