<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEsperanto
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExtra = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuImportAny = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuImportGroups = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExportParts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSentence = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTranslate = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDetect = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComboBoxLanguage = New System.Windows.Forms.ComboBox()
        Me.TreeViewGrammatik = New System.Windows.Forms.TreeView()
        Me.LabelEditElement = New System.Windows.Forms.Label()
        Me.TextBoxEditElement = New System.Windows.Forms.TextBox()
        Me.LabelProperty1 = New System.Windows.Forms.Label()
        Me.ComboBoxProperty1 = New System.Windows.Forms.ComboBox()
        Me.LabelProperty2 = New System.Windows.Forms.Label()
        Me.ComboBoxProperty2 = New System.Windows.Forms.ComboBox()
        Me.LabelProperty3 = New System.Windows.Forms.Label()
        Me.ComboBoxProperty3 = New System.Windows.Forms.ComboBox()
        Me.LabelProperty4 = New System.Windows.Forms.Label()
        Me.ComboBoxProperty4 = New System.Windows.Forms.ComboBox()
        Me.LabelProperty5 = New System.Windows.Forms.Label()
        Me.ComboBoxProperty5 = New System.Windows.Forms.ComboBox()
        Me.LabelProperty6 = New System.Windows.Forms.Label()
        Me.ComboBoxProperty6 = New System.Windows.Forms.ComboBox()
        Me.LabelProperty7 = New System.Windows.Forms.Label()
        Me.ComboBoxProperty7 = New System.Windows.Forms.ComboBox()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.RichTextBoxOriginal = New System.Windows.Forms.RichTextBox()
        Me.TextBoxEsperanto = New System.Windows.Forms.TextBox()
        Me.TextBoxFehler = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuSentence})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOpen, Me.MenuSave, Me.MenuExtra, Me.MenuImportAny, Me.MenuImportGroups, Me.MenuExport, Me.MenuExportParts, Me.MenuExit})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Text = "&File"
        '
        'MenuOpen
        '
        Me.MenuOpen.Name = "MenuOpen"
        Me.MenuOpen.Text = "&Open Sentence File..."
        '
        'MenuSave
        '
        Me.MenuSave.Name = "MenuSave"
        Me.MenuSave.Text = "&Save Sentence File..."
        '
        'MenuExtra
        '
        Me.MenuExtra.Name = "MenuExtra"
        Me.MenuExtra.Text = "Load &Technical Vocabulary"
        '
        'MenuImportAny
        '
        Me.MenuImportAny.Name = "MenuImportAny"
        Me.MenuImportAny.Text = "&Import Translation File..."
        '
        'MenuImportGroups
        '
        Me.MenuImportGroups.Name = "MenuImportGroups"
        Me.MenuImportGroups.Text = "Import Semantic &Groups..."
        '
        'MenuExport
        '
        Me.MenuExport.Name = "MenuExport"
        Me.MenuExport.Text = "&Export Groups by Subthemes..."
        '
        'MenuExportParts
        '
        Me.MenuExportParts.Name = "MenuExportParts"
        Me.MenuExportParts.Text = "Export Groups in Three &Parts..."
        '
        'MenuExit
        '
        Me.MenuExit.Name = "MenuExit"
        Me.MenuExit.Text = "E&xit"
        '
        'MenuSentence
        '
        Me.MenuSentence.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTranslate, Me.MenuDetect})
        Me.MenuSentence.Name = "MenuSentence"
        Me.MenuSentence.Text = "&Sentence"
        '
        'MenuTranslate
        '
        Me.MenuTranslate.Name = "MenuTranslate"
        Me.MenuTranslate.Text = "&Translate"
        '
        'MenuDetect
        '
        Me.MenuDetect.Name = "MenuDetect"
        Me.MenuDetect.Text = "&Detect Language"
        '
        'ComboBoxLanguage
        '
        Me.ComboBoxLanguage.Location = New System.Drawing.Point(12, 30)
        Me.ComboBoxLanguage.Name = "ComboBoxLanguage"
        Me.ComboBoxLanguage.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxLanguage.TabIndex = 0
        Me.ComboBoxLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'TreeViewGrammatik
        '
        Me.TreeViewGrammatik.Location = New System.Drawing.Point(12, 60)
        Me.TreeViewGrammatik.Name = "TreeViewGrammatik"
        Me.TreeViewGrammatik.Size = New System.Drawing.Size(300, 330)
        Me.TreeViewGrammatik.TabIndex = 1
        '
        'LabelEditElement
        '
        Me.LabelEditElement.AutoSize = True
        Me.LabelEditElement.Location = New System.Drawing.Point(330, 60)
        Me.LabelEditElement.Name = "LabelEditElement"
        Me.LabelEditElement.Size = New System.Drawing.Size(280, 13)
        Me.LabelEditElement.TabIndex = 2
        Me.LabelEditElement.Text = "T"
        '
        'TextBoxEditElement
        '
        Me.TextBoxEditElement.Location = New System.Drawing.Point(330, 78)
        Me.TextBoxEditElement.Name = "TextBoxEditElement"
        Me.TextBoxEditElement.Size = New System.Drawing.Size(280, 20)
        Me.TextBoxEditElement.TabIndex = 3
        '
        'LabelProperty1
        '
        Me.LabelProperty1.AutoSize = True
        Me.LabelProperty1.Location = New System.Drawing.Point(330, 111)
        Me.LabelProperty1.Name = "LabelProperty1"
        Me.LabelProperty1.Size = New System.Drawing.Size(100, 13)
        Me.LabelProperty1.TabIndex = 4
        Me.LabelProperty1.Text = "1"
        '
        'ComboBoxProperty1
        '
        Me.ComboBoxProperty1.Location = New System.Drawing.Point(440, 108)
        Me.ComboBoxProperty1.Name = "ComboBoxProperty1"
        Me.ComboBoxProperty1.Size = New System.Drawing.Size(170, 21)
        Me.ComboBoxProperty1.TabIndex = 5
        '
        'LabelProperty2
        '
        Me.LabelProperty2.AutoSize = True
        Me.LabelProperty2.Location = New System.Drawing.Point(330, 139)
        Me.LabelProperty2.Name = "LabelProperty2"
        Me.LabelProperty2.Size = New System.Drawing.Size(100, 13)
        Me.LabelProperty2.TabIndex = 6
        Me.LabelProperty2.Text = "2"
        '
        'ComboBoxProperty2
        '
        Me.ComboBoxProperty2.Location = New System.Drawing.Point(440, 136)
        Me.ComboBoxProperty2.Name = "ComboBoxProperty2"
        Me.ComboBoxProperty2.Size = New System.Drawing.Size(170, 21)
        Me.ComboBoxProperty2.TabIndex = 7
        '
        'LabelProperty3
        '
        Me.LabelProperty3.AutoSize = True
        Me.LabelProperty3.Location = New System.Drawing.Point(330, 167)
        Me.LabelProperty3.Name = "LabelProperty3"
        Me.LabelProperty3.Size = New System.Drawing.Size(100, 13)
        Me.LabelProperty3.TabIndex = 8
        Me.LabelProperty3.Text = "3"
        '
        'ComboBoxProperty3
        '
        Me.ComboBoxProperty3.Location = New System.Drawing.Point(440, 164)
        Me.ComboBoxProperty3.Name = "ComboBoxProperty3"
        Me.ComboBoxProperty3.Size = New System.Drawing.Size(170, 21)
        Me.ComboBoxProperty3.TabIndex = 9
        '
        'LabelProperty4
        '
        Me.LabelProperty4.AutoSize = True
        Me.LabelProperty4.Location = New System.Drawing.Point(330, 195)
        Me.LabelProperty4.Name = "LabelProperty4"
        Me.LabelProperty4.Size = New System.Drawing.Size(100, 13)
        Me.LabelProperty4.TabIndex = 10
        Me.LabelProperty4.Text = "4"
        '
        'ComboBoxProperty4
        '
        Me.ComboBoxProperty4.Location = New System.Drawing.Point(440, 192)
        Me.ComboBoxProperty4.Name = "ComboBoxProperty4"
        Me.ComboBoxProperty4.Size = New System.Drawing.Size(170, 21)
        Me.ComboBoxProperty4.TabIndex = 11
        '
        'LabelProperty5
        '
        Me.LabelProperty5.AutoSize = True
        Me.LabelProperty5.Location = New System.Drawing.Point(330, 223)
        Me.LabelProperty5.Name = "LabelProperty5"
        Me.LabelProperty5.Size = New System.Drawing.Size(100, 13)
        Me.LabelProperty5.TabIndex = 12
        Me.LabelProperty5.Text = "5"
        '
        'ComboBoxProperty5
        '
        Me.ComboBoxProperty5.Location = New System.Drawing.Point(440, 220)
        Me.ComboBoxProperty5.Name = "ComboBoxProperty5"
        Me.ComboBoxProperty5.Size = New System.Drawing.Size(170, 21)
        Me.ComboBoxProperty5.TabIndex = 13
        '
        'LabelProperty6
        '
        Me.LabelProperty6.AutoSize = True
        Me.LabelProperty6.Location = New System.Drawing.Point(330, 251)
        Me.LabelProperty6.Name = "LabelProperty6"
        Me.LabelProperty6.Size = New System.Drawing.Size(100, 13)
        Me.LabelProperty6.TabIndex = 14
        Me.LabelProperty6.Text = "6"
        '
        'ComboBoxProperty6
        '
        Me.ComboBoxProperty6.Location = New System.Drawing.Point(440, 248)
        Me.ComboBoxProperty6.Name = "ComboBoxProperty6"
        Me.ComboBoxProperty6.Size = New System.Drawing.Size(170, 21)
        Me.ComboBoxProperty6.TabIndex = 15
        '
        'LabelProperty7
        '
        Me.LabelProperty7.AutoSize = True
        Me.LabelProperty7.Location = New System.Drawing.Point(330, 279)
        Me.LabelProperty7.Name = "LabelProperty7"
        Me.LabelProperty7.Size = New System.Drawing.Size(100, 13)
        Me.LabelProperty7.TabIndex = 16
        Me.LabelProperty7.Text = "7"
        '
        'ComboBoxProperty7
        '
        Me.ComboBoxProperty7.Location = New System.Drawing.Point(440, 276)
        Me.ComboBoxProperty7.Name = "ComboBoxProperty7"
        Me.ComboBoxProperty7.Size = New System.Drawing.Size(170, 21)
        Me.ComboBoxProperty7.TabIndex = 17
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(440, 306)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(170, 25)
        Me.ButtonSave.TabIndex = 18
        Me.ButtonSave.Text = "Save Element"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'RichTextBoxOriginal
        '
        Me.RichTextBoxOriginal.Location = New System.Drawing.Point(12, 400)
        Me.RichTextBoxOriginal.Name = "RichTextBoxOriginal"
        Me.RichTextBoxOriginal.Size = New System.Drawing.Size(598, 50)
        Me.RichTextBoxOriginal.TabIndex = 19
        Me.RichTextBoxOriginal.Text = ""
        '
        'TextBoxEsperanto
        '
        Me.TextBoxEsperanto.Location = New System.Drawing.Point(12, 460)
        Me.TextBoxEsperanto.Name = "TextBoxEsperanto"
        Me.TextBoxEsperanto.Size = New System.Drawing.Size(598, 50)
        Me.TextBoxEsperanto.TabIndex = 20
        Me.TextBoxEsperanto.Multiline = True
        Me.TextBoxEsperanto.ReadOnly = True
        '
        'TextBoxFehler
        '
        Me.TextBoxFehler.Location = New System.Drawing.Point(12, 520)
        Me.TextBoxFehler.Name = "TextBoxFehler"
        Me.TextBoxFehler.Size = New System.Drawing.Size(598, 40)
        Me.TextBoxFehler.TabIndex = 21
        Me.TextBoxFehler.Multiline = True
        Me.TextBoxFehler.ReadOnly = True
        '
        'frmEsperanto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 572)
        Me.Controls.Add(Me.TextBoxFehler)
        Me.Controls.Add(Me.TextBoxEsperanto)
        Me.Controls.Add(Me.RichTextBoxOriginal)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ComboBoxProperty7)
        Me.Controls.Add(Me.LabelProperty7)
        Me.Controls.Add(Me.ComboBoxProperty6)
        Me.Controls.Add(Me.LabelProperty6)
        Me.Controls.Add(Me.ComboBoxProperty5)
        Me.Controls.Add(Me.LabelProperty5)
        Me.Controls.Add(Me.ComboBoxProperty4)
        Me.Controls.Add(Me.LabelProperty4)
        Me.Controls.Add(Me.ComboBoxProperty3)
        Me.Controls.Add(Me.LabelProperty3)
        Me.Controls.Add(Me.ComboBoxProperty2)
        Me.Controls.Add(Me.LabelProperty2)
        Me.Controls.Add(Me.ComboBoxProperty1)
        Me.Controls.Add(Me.LabelProperty1)
        Me.Controls.Add(Me.TextBoxEditElement)
        Me.Controls.Add(Me.LabelEditElement)
        Me.Controls.Add(Me.TreeViewGrammatik)
        Me.Controls.Add(Me.ComboBoxLanguage)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmEsperanto"
        Me.Text = "Esperanto"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExtra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuImportAny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuImportGroups As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExportParts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSentence As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTranslate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDetect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBoxLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents TreeViewGrammatik As System.Windows.Forms.TreeView
    Friend WithEvents LabelEditElement As System.Windows.Forms.Label
    Friend WithEvents TextBoxEditElement As System.Windows.Forms.TextBox
    Friend WithEvents LabelProperty1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxProperty1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelProperty2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxProperty2 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelProperty3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxProperty3 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelProperty4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxProperty4 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelProperty5 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxProperty5 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelProperty6 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxProperty6 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelProperty7 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxProperty7 As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents RichTextBoxOriginal As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBoxEsperanto As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFehler As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

End Class
