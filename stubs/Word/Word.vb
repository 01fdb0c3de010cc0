' Stand-in for Microsoft Word's interop types: Word is not on these machines. It holds only what
' frm_MainDoc calls, and hands each save on to LibreOffice (soffice --headless --convert-to docx).

Public Enum WdSaveFormat
    wdFormatDocumentDefault = 16
End Enum

Public Enum WdCompatibilityMode
    wdCurrent = 65535
End Enum

Public Class Application
    Public ReadOnly Property Documents As New Documents

    ' Each save runs its own soffice, so no process is left to end.
    Public Sub Quit()
    End Sub
End Class

Public Class Documents
    Public Function Open(FileName As Object) As Document
        Return New Document With {.Source = FileName.ToString}
    End Function
End Class

Public Class Document
    Friend Source As String

    ' Converts into a new temporary folder, then copies the result to exactly FileName, over an
    ' older file as Word does. Throws when no .docx comes out or FileName can't be written.
    Public Sub SaveAs2(FileName As Object, FileFormat As Object, CompatibilityMode As Object)
        Dim temp = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Try
            Process.Start(New ProcessStartInfo("soffice", "--headless --convert-to docx --outdir """ & temp & """ """ & Source & """") With {.UseShellExecute = False}).WaitForExit()
            Dim converted = IO.Path.Combine(temp, IO.Path.GetFileNameWithoutExtension(Source) & ".docx")
            If Not IO.File.Exists(converted) Then Throw New IO.IOException("Could not convert " & Source)
            IO.File.Copy(converted, FileName.ToString, True)
        Finally
            If IO.Directory.Exists(temp) Then IO.Directory.Delete(temp, True)
        End Try
    End Sub

    ' The document is held by path only: nothing is open to close.
    Public Sub Close()
    End Sub
End Class
