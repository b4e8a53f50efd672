' Converts a UTF-16 text list into an XML vocabulary file from a Windows form. The Start button
' picks a .txt file, resets all per-run counters, word lists and the group list, and then calls
' conv2voka, which reads the file line by line. The first nine counter header lines fill the
' profile counts. Every later line is checked for group definitions ("Gp:") and words. After
' reading, the words are sorted, groups are built, an XML document with root "Esperanto" is
' written to VocaAutoGen.xml, and the returned count is shown. The counters and lists are form
' fields shared by all these steps, so the reset in the click handler must run before conv2voka.
Imports System.IO
Imports System.Xml
Imports System.Text

Partial Public Class FormConvert

    ''' <summary>
    ''' Counts the counter header lines matched so far; conv2voka switches from header parsing to
    ''' word parsing once it reaches 9, and it is reset to 0 for each run.
    ''' </summary>
    Private cdone As Integer
    ''' <summary>
    ''' Arrays are sized by upper bound, so wcnt holds 10 entries, ncnt 8, tcnt and gcnt 27, and
    ''' fcnt 12; all are zeroed in ButtonStart_Click before each conversion, and wcnt(0) is what
    ''' conv2voka returns.
    ''' </summary>
    Private wcnt(9) As Integer
    Private ncnt(7) As Long
    Private tcnt(26) As Long
    ''' <summary>
    ''' getgroupinfo counts groups per two-digit theme "01" to "26" at the matching index, leaving
    ''' slot 0 untouched.
    ''' </summary>
    Private gcnt(26) As Long
    ''' <summary>
    ''' getgroupinfo counts groups per first letter of the group id in slots 1 to 11, leaving slot 0
    ''' untouched.
    ''' </summary>
    Private fcnt(11) As Long

    ''' <summary>
    ''' There is one list per marker from initmarkers (Pro through Exp); each is recreated empty on
    ''' every Start click.
    ''' </summary>
    Private wordPro As List(Of wordtype)
    Private wordNom As List(Of wordtype)
    Private wordVer As List(Of wordtype)
    Private wordAdv As List(Of wordtype)
    Private wordAdj As List(Of wordtype)
    Private wordPre As List(Of wordtype)
    Private wordPar As List(Of wordtype)
    Private wordJun As List(Of wordtype)
    Private wordExp As List(Of wordtype)

    Private groupMax As Integer
    ''' <summary>
    ''' Each accepted "Gp:" line appends one entry here in file order.
    ''' </summary>
    Private groupAll As List(Of grouptype)

    ''' <summary>
    ''' conv2voka resets these to inactive, level "--" and theme "00" before reading; initmarkers
    ''' puts the keyword "Set" into setting.
    ''' </summary>
    Private setactive As Boolean
    Private setting As String
    Private setLevel As String
    Private setTheme As String
    ''' <summary>
    ''' Holds the position selected in ComboBoxLang, so 0 means "de" and 12 means "xy", following
    ''' the order in which items are added at load.
    ''' </summary>
    Private setLang As Integer

    Private vocaDOM As XmlDocument

    ''' <summary>
    ''' These are declared as Object, so calls on them such as setAttributeNode are bound at run
    ''' time rather than checked at compile time.
    ''' </summary>
    Private dataDOM As Object
    Private root As Object
    Private node As Object
    Private frag As Object
    Private elem As Object
    Private attr As Object

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Labels switch to German only for the five culture names listed; any other culture, including
    ''' plain "de", gets English.
    ''' </summary>
    Private Sub FormConvert_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Prüfen und Text anlegen
        If Application.CurrentCulture.TextInfo.CultureName = "de-AT" Or _
            Application.CurrentCulture.TextInfo.CultureName = "de-CH" Or _
            Application.CurrentCulture.TextInfo.CultureName = "de-DE" Or _
            Application.CurrentCulture.TextInfo.CultureName = "de-LI" Or _
            Application.CurrentCulture.TextInfo.CultureName = "de-LU" Then
            Me.Text = "List2Voca"
            Me.CheckBoxSort.Text = "Sortieren"
            Me.ButtonStart.Text = "Auswahl und Start"
            Me.LabelResult.Text = "Ergebnis"
            Me.Text = "Konverter Liste -> Vokabular"
        Else
            Me.Text = "List2Voca"
            Me.CheckBoxSort.Text = "Sort"
            Me.ButtonStart.Text = "Select and Start"
            Me.LabelResult.Text = "Result"
            Me.Text = "Converter List -> Vocabulary"
        End If

        ' setLang stores the selected position, not the code, so inserting or reordering items
        ' changes what each index means.
        Me.ComboBoxLang.Items.Add("de")
        Me.ComboBoxLang.Items.Add("en")
        Me.ComboBoxLang.Items.Add("fr")
        Me.ComboBoxLang.Items.Add("es")
        Me.ComboBoxLang.Items.Add("it")
        Me.ComboBoxLang.Items.Add("pt")
        Me.ComboBoxLang.Items.Add("da")
        Me.ComboBoxLang.Items.Add("sv")
        Me.ComboBoxLang.Items.Add("el")
        Me.ComboBoxLang.Items.Add("ru")
        Me.ComboBoxLang.Items.Add("pl")
        Me.ComboBoxLang.Items.Add("hr")
        Me.ComboBoxLang.Items.Add("xy")
        Me.ComboBoxLang.SelectedIndex = 0
    End Sub

    Private Sub ButtonStart_Click(sender As System.Object, e As System.EventArgs) Handles ButtonStart.Click

        'Angeben Start-Verzeichnis der Dialogbox ein
        Me.OpenFileDialog1.InitialDirectory = Application.StartupPath
        'Stellt die Filter ein, die im Dialogfeld vorgegeben werden sollen
        Me.OpenFileDialog1.Filter = "*.txt|*.txt"
        'Angeben Titel der Dialogbox
        Me.OpenFileDialog1.Title = "Open List to process"
        'Gibt die anfänglich vorgegebenen Dateien für das Dialogfeld Datei öffnen 
        Me.OpenFileDialog1.FileName = ""

        ' Cancelling leaves all state from the previous run untouched.
        If (Me.OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel) Then
            Exit Sub
        End If

        Dim inpFile As String
        Dim ipar As Integer
        Dim sortpar As Boolean

        inpFile = OpenFileDialog1.FileName
        ipar = 0
        sortpar = Me.CheckBoxSort.Checked

        setLang = Me.ComboBoxLang.SelectedIndex

        vocaDOM = New XmlDocument()

        ' These resets keep a second conversion from adding to the first one's words, counters or
        ' groups.
        wordPro = New List(Of wordtype)
        wordNom = New List(Of wordtype)
        wordVer = New List(Of wordtype)
        wordAdv = New List(Of wordtype)
        wordAdj = New List(Of wordtype)
        wordPre = New List(Of wordtype)
        wordPar = New List(Of wordtype)
        wordJun = New List(Of wordtype)
        wordExp = New List(Of wordtype)

        Dim i As Integer
        For i = 0 To 9
            wcnt(i) = 0
        Next
        For i = 0 To 7
            ncnt(i) = 0
        Next
        For i = 0 To 26
            tcnt(i) = 0
            gcnt(i) = 0
        Next

        For i = 0 To 11
            fcnt(i) = 0
        Next

        groupMax = 35
        groupAll = New List(Of grouptype)

        Dim result As Integer

        result = conv2voka(inpFile, ipar, sortpar)

        Me.TextBoxResult.Text = result.ToString


    End Sub
    Function conv2voka(ByVal UnicodeFile As String, par As Integer, sortpar As Boolean) As Integer

        Dim UnicodeStream As FileStream
        Dim UnicodeReader As StreamReader
        Dim wgline As String
        Dim wordArray() As String = New String(5) {}

        Dim wordCountFromProfile(9) As Integer
        Dim wordMarkers() As String = New String(9) {}

        Dim vFullFilename = "VocaAutoGen.xml"

        Dim fpar As Integer
        Dim xpar As Integer

        fpar = 0
        cdone = 0

        wordMarkers = initmarkers(fpar)

        '# Initialisierungen

        setactive = False
        setLevel = "--"
        setTheme = "00"

        Call initInstanz()

        ' The stream is opened before the Try, so a missing file throws before anything is read.
        ' Reading assumes UTF-16 (Encoding.Unicode). The Finally block closes both objects even if
        ' parsing throws.
        UnicodeStream = New FileStream(UnicodeFile, FileMode.Open, FileAccess.Read)
        UnicodeReader = New StreamReader(UnicodeStream, System.Text.Encoding.Unicode)
        Try
            Do Until UnicodeReader.EndOfStream
                wgline = UnicodeReader.ReadLine()
                ' Until nine counter headers have been found, lines only feed checkcounters, and
                ' any other line in this phase is skipped without a message. With fewer than nine
                ' headers in the file, no group or word is ever parsed.
                If (cdone < 9) Then
                    wordCountFromProfile = checkcounters(wgline, wordMarkers, wordCountFromProfile)
                Else
                    ' This is called for every line, but it acts only on lines starting with
                    ' "Gp:".
                    getgroupinfo(wgline, wordMarkers)

                    wordArray = checkword(wgline, wordMarkers)
                    ' Lines that checkword labels "Setting" are dropped silently. Other unparsed
                    ' lines raise a warning box, except those containing "---" or "Gp:".
                    If ((wordArray(0) <> "none") And (wordArray(0) <> "Setting")) Then
                        registerword(wordArray, wordMarkers)
                    Else
                        If (wordArray(0) = "Setting") Then
                        Else
                            If ((cdone = 9) And (Not wgline.Contains("---")) And (Not wgline.Contains("Gp:"))) Then
                                MsgBox(wgline, MsgBoxStyle.Exclamation, "No parsing!")
                            End If
                        End If
                    End If
                End If
            Loop
        Finally
            UnicodeReader.Close()
            UnicodeStream.Close()
        End Try

        TextBoxResult.Text = "Import"
        ' DoEvents lets the text box repaint while this thread is busy.
        System.Windows.Forms.Application.DoEvents()

        ' Sorting and group building both finish before any XML is created, so the writers below
        ' see the final order.
        sortwords(sortpar)
        buildgroups(wordCountFromProfile)

        TextBoxResult.Text = "Sort&Build"
        System.Windows.Forms.Application.DoEvents()


        ' The XML declaration goes in first, then createheader, then the root. An XmlDocument
        ' allows a single root element, so createwords and creategroups run after the root is
        ' appended.
        dataDOM = vocaDOM.CreateXmlDeclaration("1.0", "UTF-16", "yes")
        vocaDOM.AppendChild(dataDOM)
        createheader(0)


        root = vocaDOM.CreateElement("Esperanto")

        attr = vocaDOM.CreateAttribute("xmlns:ns1")
        attr.Value = "http://www.esperanto.de"
        root.setAttributeNode(attr)

        vocaDOM.AppendChild(root)

        ' xpar is 1 when the profile announced at least one "Pro" word and -1 otherwise.
        If (wordCountFromProfile(1) > 0) Then
            xpar = 1
        Else
            xpar = -1
        End If

        createwords(wordCountFromProfile, xpar)
        creategroups(0)

        '# Voca-Datei speichern
        Using SR As StreamWriter = New StreamWriter(vFullFilename, False, System.Text.Encoding.Unicode)
            vocaDOM.Save(SR)
        End Using

        Return wcnt(0)

    End Function
    ''' <summary>
    ''' Marker i matches counter slot i in checkcounters. Slot 0 stays Nothing, which is why the
    ''' loops there start at 1.
    ''' </summary>
    Private Function initmarkers(par As Integer) As String()

        Dim marker(9) As String

        marker(1) = "Pro"
        marker(2) = "Nom"
        marker(3) = "Ver"
        marker(4) = "Adv"
        marker(5) = "Adj"
        marker(6) = "Pre"
        marker(7) = "Par"
        marker(8) = "Jun"
        marker(9) = "Exp"

        setting = "Set"

        Return marker
    End Function

    ''' <summary>
    ''' For example, "Nom#Nouns#120" starts with "Nom#", so counter(2) becomes 120. Val reads the
    ''' leading number after the last "#" and yields 0 when there is none. The array is changed in
    ''' place and returned. Every match counts toward cdone, so a repeated header counts twice and
    ''' ends the header phase early.
    ''' </summary>
    Private Function checkcounters(cline As String, marker() As String, counter() As Integer) As Integer()

        Dim i As Integer

        For i = 1 To 9
            If (cline.StartsWith(marker(i) & "#")) Then
                counter(i) = CInt(Val(cline.Substring(cline.LastIndexOf("#") + 1)))
                cdone = cdone + 1
                Exit For
            End If
        Next

        Return counter

    End Function
    ''' <summary>
    ''' Returns 1 for a "Gp:" line stored in groupAll. It returns 0 for any other line, or for one
    ''' rejected with a message box, which adds no group and no counts.
    ''' </summary>
    Private Function getgroupinfo(cline As String, marker() As String) As Integer

        Dim gindex As Integer
        Dim gid As String
        Dim gname As String
        Dim gtheme As String
        Dim gtype As String
        Dim glink As String
        Dim gfirst As Integer
        Dim glast As Integer
        Dim gast As Integer

        gindex = 0

        If (cline.StartsWith("Gp:")) Then
            gindex = gindex + 1
            ' Tracing "Gp:F12#Colours#03*x": gfirst is 6 and the last "*" is at 17. The last "#"
            ' at or before 17 is 14, so glast is 14, and the first "*" after 14 is 17.
            gfirst = cline.IndexOf("#")
            gast = cline.LastIndexOf("*")
            glast = If(gast = -1, cline.LastIndexOf("#"), cline.LastIndexOf("#", gast))
            gast = cline.IndexOf("*", glast + 1)
            ' Without any "#", or with a single one (gfirst = glast), the id and name cannot be
            ' separated. Without a "*" after the theme, the theme and link cannot be separated.
            If (gfirst = -1 Or glast = -1) Then
                MsgBox(cline & " enthält zuwenige Trenner (#)!", MsgBoxStyle.Critical, "Missing Separators")
                Return 0
            End If
            If (gfirst = glast) Then
                MsgBox(cline & " enthält zuwenige Trenner (#)!", MsgBoxStyle.Critical, "Missing Separators")
                Return 0
            End If
            If (gast = -1) Then
                MsgBox(cline & " enthält zuwenige Trenner (*)!", MsgBoxStyle.Critical, "Missing Separators")
                Return 0
            End If

            ' The group line format is "Gp:<id>#<name>#<theme>*<link>", so "Gp:F12#Colours#03*x"
            ' gives id "F12", name "Colours", theme "03" and link "x". The theme lies between the
            ' last "#" before the last "*" and the first "*" after that "#", so the name may hold
            ' "#" and "*" and the link "#" or "*".
            gid = cline.Substring(3, gfirst - 3)
            gname = cline.Substring(gfirst + 1, glast - gfirst - 1)
            gtheme = cline.Substring(glast + 1, gast - glast - 1)
            glink = cline.Substring(gast + 1)
            gtype = "---"

            ' Only the first character of the id picks the type. Ids starting with any other
            ' letter keep type "---" and add to no fcnt slot.
            If (gid.StartsWith("F") Or gid.StartsWith("G")) Then
                fcnt(1) += 1
                gtype = "Field"
            ElseIf (gid.StartsWith("K")) Then
                fcnt(2) += 1
                gtype = "Complement"
            ElseIf (gid.StartsWith("H")) Then
                fcnt(3) += 1
                gtype = "Hierarchy"
            ElseIf (gid.StartsWith("S")) Then
                fcnt(4) += 1
                gtype = "Synonym"
            ElseIf (gid.StartsWith("Y")) Then
                fcnt(5) += 1
                gtype = "Synonym"
            ElseIf (gid.StartsWith("Z")) Then
                fcnt(6) += 1
                gtype = "Synonym"
            ElseIf (gid.StartsWith("X")) Then
                fcnt(7) += 1
                gtype = "Synonym"
            ElseIf (gid.StartsWith("A")) Then
                fcnt(8) += 1
                gtype = "Antonym"
            ElseIf (gid.StartsWith("U")) Then
                fcnt(9) += 1
                gtype = "Antonym"
            ElseIf (gid.StartsWith("V")) Then
                fcnt(10) += 1
                gtype = "Antonym"
            ElseIf (gid.StartsWith("W")) Then
                fcnt(11) += 1
                gtype = "Antonym"
            End If
            ' Each new group starts with count 1, with slot 1 of partofspeech and index already
            ' filled.
            Dim thisgroupItem As New grouptype
            thisgroupItem.ID = gid
            thisgroupItem.thm = gtheme
            thisgroupItem.nam = gname
            thisgroupItem.type = gtype
            thisgroupItem.link = glink
            thisgroupItem.count = 1
            thisgroupItem.partofspeech(1) = "XXX"
            thisgroupItem.index(1) = Format("0", "00000")
            groupAll.Add(thisgroupItem)
            thisgroupItem = Nothing
            ' The theme must be exactly "01" to "26" to be counted. "00" or "3", for example,
            ' still creates the group but adds to no gcnt slot.
            If (gtheme = "01") Then
                gcnt(1) += 1
            ElseIf (gtheme = "02") Then
                gcnt(2) += 1
            ElseIf (gtheme = "03") Then
                gcnt(3) += 1
            ElseIf (gtheme = "04") Then
                gcnt(4) += 1
            ElseIf (gtheme = "05") Then
                gcnt(5) += 1
            ElseIf (gtheme = "06") Then
                gcnt(6) += 1
            ElseIf (gtheme = "07") Then
                gcnt(7) += 1
            ElseIf (gtheme = "08") Then
                gcnt(8) += 1
            ElseIf (gtheme = "09") Then
                gcnt(9) += 1
            ElseIf (gtheme = "10") Then
                gcnt(10) += 1
            ElseIf (gtheme = "11") Then
                gcnt(11) += 1
            ElseIf (gtheme = "12") Then
                gcnt(12) += 1
            ElseIf (gtheme = "13") Then
                gcnt(13) += 1
            ElseIf (gtheme = "14") Then
                gcnt(14) += 1
            ElseIf (gtheme = "15") Then
                gcnt(15) += 1
            ElseIf (gtheme = "16") Then
                gcnt(16) += 1
            ElseIf (gtheme = "17") Then
                gcnt(17) += 1
            ElseIf (gtheme = "18") Then
                gcnt(18) += 1
            ElseIf (gtheme = "19") Then
                gcnt(19) += 1
            ElseIf (gtheme = "20") Then
                gcnt(20) += 1
            ElseIf (gtheme = "21") Then
                gcnt(21) += 1
            ElseIf (gtheme = "22") Then
                gcnt(22) += 1
            ElseIf (gtheme = "23") Then
                gcnt(23) += 1
            ElseIf (gtheme = "24") Then
                gcnt(24) += 1
            ElseIf (gtheme = "25") Then
                gcnt(25) += 1
            ElseIf (gtheme = "26") Then
                gcnt(26) += 1
            End If

        End If
        Return gindex
    End Function
End Class
