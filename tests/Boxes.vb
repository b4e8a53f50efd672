' The jobs tell the user through message and input boxes, which wait for a click. Tests run the
' jobs between Boxes.Watch and Boxes.Done: every box that opens is noted by its title and closed.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Boxes

    Public Titles As New List(Of String)
    Public StartTitles As List(Of String)
    Private WithEvents closer As Timer

    Public Sub Watch()
        Titles.Clear()
        closer = New Timer With {.Interval = 100}
        closer.Start()
    End Sub

    Public Sub Done()
        closer.Stop()
        closer.Dispose()
    End Sub

    ''' <summary>
    ''' Cynezo's main form, shown as the program shows it: its Load runs the start-up once.
    ''' </summary>
    Public Function StartCynezo() As Cynezo.frmEsperanto
        Dim form As Cynezo.frmEsperanto = Cynezo.My.MyProject.Forms.frmEsperanto
        If Not form.Visible Then
            Watch()
            form.Show()
            Done()
            StartTitles = Titles.ToList()
        End If
        Return form
    End Function

    Private Sub closer_Tick(sender As Object, e As EventArgs) Handles closer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If box.Modal Then
                Titles.Add(box.Text)
                box.Close()
            End If
        Next
    End Sub

End Module
