''' <summary>
''' Example host: a Form that holds one ImageViewer and sizes itself to it.
''' </summary>
Module Program

    Sub Main()
        Application.EnableVisualStyles()
        Dim form As New Form With {.Text = "ImageViewerVB example", .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
        form.Controls.Add(New ImageViewer)
        Application.Run(form)
    End Sub

End Module
