Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Add2AllIndi.FrmAdd2AllIndi
        End Sub
    End Class
End Namespace
