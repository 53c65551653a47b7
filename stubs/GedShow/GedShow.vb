''' <summary>
''' Stand-in for the maker's GEDCOM viewer GedShow, a host program that is not to be had: a window
''' that shows the file named as its argument, read only, and nothing more.
''' </summary>
Module GedShow
    Sub Main(sArgs() As String)
        Dim sFile As String = If(sArgs.Length > 0, sArgs(0), "")
        Dim oText As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
            .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9)}
        If File.Exists(sFile) Then oText.Text = File.ReadAllText(sFile)
        Dim oForm As New Form With {.Text = "GedShow - " & sFile, .Width = 800, .Height = 600}
        oForm.Controls.Add(oText)
        Application.Run(oForm)
    End Sub
End Module
