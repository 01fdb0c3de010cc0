Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DOCtoDOCX1.frm_MainDoc
        End Sub
    End Class
End Namespace
