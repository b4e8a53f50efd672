<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConvert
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonStart = New System.Windows.Forms.Button()
        Me.LabelResult = New System.Windows.Forms.Label()
        Me.TextBoxResult = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.CheckBoxSort = New System.Windows.Forms.CheckBox()
        Me.ComboBoxLang = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'ButtonStart
        '
        Me.ButtonStart.Location = New System.Drawing.Point(73, 53)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(133, 49)
        Me.ButtonStart.TabIndex = 0
        Me.ButtonStart.Text = "Auswahl and Start"
        Me.ButtonStart.UseVisualStyleBackColor = True
        '
        'LabelResult
        '
        Me.LabelResult.AutoSize = True
        Me.LabelResult.Location = New System.Drawing.Point(70, 123)
        Me.LabelResult.Name = "LabelResult"
        Me.LabelResult.Size = New System.Drawing.Size(48, 13)
        Me.LabelResult.TabIndex = 1
        Me.LabelResult.Text = "Ergebnis"
        '
        'TextBoxResult
        '
        Me.TextBoxResult.Location = New System.Drawing.Point(153, 120)
        Me.TextBoxResult.Name = "TextBoxResult"
        Me.TextBoxResult.Size = New System.Drawing.Size(53, 20)
        Me.TextBoxResult.TabIndex = 2
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'CheckBoxSort
        '
        Me.CheckBoxSort.AutoSize = True
        Me.CheckBoxSort.Location = New System.Drawing.Point(73, 21)
        Me.CheckBoxSort.Name = "CheckBoxSort"
        Me.CheckBoxSort.Size = New System.Drawing.Size(68, 17)
        Me.CheckBoxSort.TabIndex = 3
        Me.CheckBoxSort.Text = "Sortieren"
        Me.CheckBoxSort.UseVisualStyleBackColor = True
        '
        'ComboBoxLang
        '
        Me.ComboBoxLang.FormattingEnabled = True
        Me.ComboBoxLang.Location = New System.Drawing.Point(153, 19)
        Me.ComboBoxLang.Name = "ComboBoxLang"
        Me.ComboBoxLang.Size = New System.Drawing.Size(53, 21)
        Me.ComboBoxLang.TabIndex = 4
        '
        'FormConvert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 154)
        Me.Controls.Add(Me.ComboBoxLang)
        Me.Controls.Add(Me.CheckBoxSort)
        Me.Controls.Add(Me.TextBoxResult)
        Me.Controls.Add(Me.LabelResult)
        Me.Controls.Add(Me.ButtonStart)
        Me.Name = "FormConvert"
        Me.Text = "Konverter Liste -> Vokabular"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonStart As System.Windows.Forms.Button
    Friend WithEvents LabelResult As System.Windows.Forms.Label
    Friend WithEvents TextBoxResult As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CheckBoxSort As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxLang As System.Windows.Forms.ComboBox

End Class
