' Holds the state shared by the conversion: header and group counters, one word list per tag, the
' group list, setting fields and the two output documents. On load the form sets German or English
' captions by culture, fills the language list, and disables the language and sort controls. The
' start button asks for a .txt file, replaces the documents, lists and counters with fresh ones,
' runs conv2voka and shows the number it returns.
Imports System.Xml
Partial Public Class FormConvert
    ''' <summary>
    ''' Counts matched header lines. conv2voka starts parsing groups and words once this reaches 10.
    ''' </summary>
    Private cdone As Integer
    Private wcnt(10) As Integer
    Private ncnt(7) As Long
    Private tcnt(26) As Long
    ''' <summary>
    ''' Theme "01" to "26" maps to gcnt slots 1 to 26. The ID letter class maps to fcnt slots 1 to
    ''' 11.
    ''' </summary>
    Private gcnt(26) As Long
    Private fcnt(11) As Long
    Private wordPro, wordNom, wordVer, wordAdv, wordAdj, wordPre, wordPar As List(Of wordtype)
    Private wordJun, wordExp, wordCoo As List(Of wordtype)
    Private groupMax As Integer
    Private groupAll As List(Of grouptype)
    Private setactive As Boolean
    Private setting As String
    Private setLevel As String
    Private setTheme As String
    Private setLang As Integer
    Private vocaDOM As XmlDocument
    Private linkDOM As XmlDocument

    Private Sub FormConvert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only these five cultures get German text. Me.Text is assigned twice, so the second
        ' caption is the one shown.
        If Application.CurrentCulture.TextInfo.CultureName = "de-AT" Or Application.CurrentCulture.TextInfo.CultureName = "de-CH" Or Application.CurrentCulture.TextInfo.CultureName = "de-DE" Or Application.CurrentCulture.TextInfo.CultureName = "de-LI" Or Application.CurrentCulture.TextInfo.CultureName = "de-LU" Then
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
        ' The item order defines setLang, with index 0 for "de" and 12 for "xy". With both
        ' controls disabled, the user cannot change the language or toggle sorting.
        Me.ComboBoxLang.SelectedIndex = 0
        Me.ComboBoxLang.Enabled = False
        Me.CheckBoxSort.Enabled = False
    End Sub

    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        'vgl. http://www.online-kurse.net/vb-net/kapitel-11-standarddialoge-nutzen.html
        Dim result As Integer

        Me.OpenFileDialog1.InitialDirectory = Application.StartupPath
        Me.OpenFileDialog1.Filter = "*.txt|*.txt"
        Me.OpenFileDialog1.Title = "Open List to process"
        Me.OpenFileDialog1.FileName = ""
        Dim bresult As DialogResult = Me.OpenFileDialog1.ShowDialog()


        ' Any result other than Cancel goes ahead with the chosen file name.
        If bresult = DialogResult.Cancel Then
            Exit Sub
        Else
            Dim CurrentFile As String = Me.OpenFileDialog1.FileName
            Dim parameter As Integer = 0

            Dim sortpar As Boolean = Me.CheckBoxSort.Checked
            Me.setLang = Me.ComboBoxLang.SelectedIndex

            ' New documents are needed on every run, because conv2voka appends a declaration and a
            ' root element, and an XmlDocument accepts only one of each.
            vocaDOM = New XmlDocument()
            linkDOM = New XmlDocument()

            wordPro = New List(Of wordtype)
            wordNom = New List(Of wordtype)
            wordVer = New List(Of wordtype)
            wordAdv = New List(Of wordtype)
            wordAdj = New List(Of wordtype)
            wordPre = New List(Of wordtype)
            wordPar = New List(Of wordtype)
            wordJun = New List(Of wordtype)
            wordExp = New List(Of wordtype)
            wordCoo = New List(Of wordtype)

            ' The counters and lists are cleared here, because the parsing steps only add to them.
            For i = 0 To 10
                wcnt(i) = 0
            Next
            For i = 0 To 7
                ncnt(i) = 0
            Next
            For i = 0 To 26
                tcnt(i) = 0
            Next
            For i = 0 To 26
                gcnt(i) = 0
            Next
            For i = 0 To 11
                fcnt(i) = 0
            Next

            Me.groupMax = 35
            Me.groupAll = New List(Of grouptype)

            result = conv2voka(CurrentFile, parameter, sortpar)

            Me.TextBoxResult.Text = result.ToString
        End If
    End Sub

End Class
