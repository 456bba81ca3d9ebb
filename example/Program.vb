''' <summary>
''' The host's part: a form with an MLightPanel and a PropertyGrid, the grid the Windows Forms
''' designer uses, so its BackColorInfo row opens frmBackColor through BackColorSelectEditor.
''' </summary>
Module Program

    <STAThread()> _
    Sub Main()
        Application.EnableVisualStyles()

        Dim hostForm As New Form With {.Text = "Sellemex example", .Size = New Size(800, 500)}
        Dim lightPanel As New Win.MLightPanel With {.Dock = DockStyle.Fill}
        Dim grid As New PropertyGrid With {.Dock = DockStyle.Right, .Width = 320, .SelectedObject = lightPanel}

        hostForm.Controls.Add(lightPanel)
        hostForm.Controls.Add(grid)
        Application.Run(hostForm)
    End Sub

End Module
