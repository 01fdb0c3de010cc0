' Converts each .doc file in a chosen folder to the current Word format through Word automation.
' The folder buttons store the paths in shared fields, and the input button also lists the
' matching files under a count line. Convert disables the form and starts a BackgroundWorker. The
' worker rescans the input folder, opens each file in the one Word instance created with the form,
' saves it as .docx in the output folder and reports progress. When the worker finishes, the form
' is closed, and closing quits Word again.
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word

Public Class frm_MainDoc

    ''' <summary>
    ''' Created along with the form, so one Word instance serves every file until it is quit.
    ''' </summary>
    Dim docApp As New Word.Application
    Dim docBook As Word.Document
    Dim folderIn As String
    Dim folderOut As String

    Private Sub bt_In_Click(sender As Object, e As EventArgs) Handles bt_In.Click
        lb_files.Items.Clear()
        Dim x = 0
        Dim browse As New FolderBrowserDialog
        browse.ShowDialog()

        folderIn = browse.SelectedPath
        tb_folderIn.Text = folderIn
        ' EndsWith is case-sensitive, so "a.DOC" and "a.docx" are not listed; DoWork applies the
        ' same test.
        If folderIn <> "" Then
                For Each file In My.Computer.FileSystem.GetFiles(folderIn)
                    If file.EndsWith(".doc") Then
                        lb_files.Items.Add(file)
                        x = x + 1
                    End If
                Next
            ' Inserted after the scan so the count sits above the paths, so three files give "3
            ' Files Found!" followed by three paths.
            lb_files.Items.Insert(0, x.ToString + " Files Found!")
            End If
    End Sub

    Private Sub bt_Out_Click(sender As Object, e As EventArgs) Handles bt_Out.Click
        Dim browse As New FolderBrowserDialog
        browse.ShowDialog()

        folderOut = browse.SelectedPath
        tb_folderOut.Text = folderOut
    End Sub


    Private Sub bt_Convert_Click(sender As Object, e As EventArgs) Handles bt_Convert.Click
        lbl_warn.Text = "Application will block it self while converting! Please wait!"
        bworkwer.RunWorkerAsync()
        ' Disabling the form blocks another Convert click while the worker runs;
        ' RunWorkerCompleted enables it again.
        Me.Enabled = False
    End Sub

    Private Sub bworkwer_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bworkwer.DoWork
        bworkwer.ReportProgress(0)
        Dim progress As Integer = 0
        Dim totalFiles = 0

        ' Files are counted first so the percentage reaches 100 on the last file. This scan is
        ' outside the Try, so its exceptions reach RunWorkerCompleted as e.Error. An empty
        ' folderIn leaves the count at 0 and ends in the "No doc files found" message.
        If folderIn <> "" Then
            For Each file In My.Computer.FileSystem.GetFiles(folderIn)
                If file.EndsWith(".doc") Then
                    totalFiles = totalFiles + 1
                End If
            Next
        End If
        ' Word failures are shown here and the worker then ends normally, leaving Word running
        ' until FormClosing quits it.
        Try

            If totalFiles <> 0 Then


                If folderIn <> "" Then
                    If folderOut <> "" Then
                        If folderIn <> folderOut Then


                            For Each file In My.Computer.FileSystem.GetFiles(folderIn)

                                If file.EndsWith(".doc") Then

                                    progress = progress + 1
                                    ' VB "/" divides as Double and the result is rounded to
                                    ' Integer. With 3 files, the steps give 33, 67 and 100.
                                    bworkwer.ReportProgress(progress / totalFiles * 100)

                                    '--- GET FILE NAME
                                    Dim fileNameStart = file.LastIndexOf(Path.DirectorySeparatorChar) + 1

                                    '---- START WORD PROGRAM FOR EACH FILE AND CONVERT
                                    docBook = docApp.Documents.Open(file)

                                    ' The output keeps the input name and adds "x". For example,
                                    ' "/in/a.doc" gives index 4, then "a.doc", and is saved as
                                    ' "a.docx" in folderOut.
                                    docBook.SaveAs2(FileName:=folderOut + Path.DirectorySeparatorChar + file.Substring(fileNameStart) + "x", FileFormat:=WdSaveFormat.wdFormatDocumentDefault, CompatibilityMode:=WdCompatibilityMode.wdCurrent)
                                    ' Each document is closed before the next is opened, so the
                                    ' shared instance holds at most one.
                                    docBook.Close()

                                End If

                            Next


                        'WORD PROGRAM CLOSE
                        docApp.Quit()
                        ' Word was quit just above, so this instance cannot convert again; the
                        ' form closes once the worker completes.
                        MsgBox("All files converted! Closing program", MsgBoxStyle.Information, "Done!")


                        Else : MsgBox("Please select diferent folders for input and output!", MsgBoxStyle.Exclamation, "Error")
                        End If
                    Else : MsgBox("Select a valid output folder!", MsgBoxStyle.Exclamation, "Error")
                    End If
                Else : MsgBox("Select a valid input folder!", MsgBoxStyle.Exclamation, "Error")
                End If
            Else : MsgBox("No doc files found in " + folderIn, MsgBoxStyle.Information, "Error")
            End If
        Catch ex As Exception
            MsgBox("Critical error: Make sure you have writing rights on the output folder." & vbCrLf & "If you don't think that's the problem please email me!", MsgBoxStyle.Critical, "Critical")
        End Try
    End Sub

    Private Sub bworkwer_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bworkwer.ProgressChanged
        ' ProgressChanged runs on the UI thread, so the bar can be set directly here.
        pbar_1.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Runs however DoWork ended, and closes the form whatever the result.
    ''' </summary>
    Private Sub bworkwer_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bworkwer.RunWorkerCompleted
        Me.Enabled = True
        If (e.Cancelled = True) Then
            MsgBox("Critical error! Please email me the following message:" & vbCrLf & e.Error.Message, MsgBoxStyle.Critical, "Critical error!")
        ElseIf (e.Error IsNot Nothing) Then
            MsgBox("Critical error! Please email me the following message:" & vbCrLf & e.Error.Message, MsgBoxStyle.Critical, "Critical error!")
        Else
        End If
        lbl_warn.Text = "Done!"
        Me.Close()
    End Sub

    Private Sub bt_Close_Click(sender As Object, e As EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub bt_readMe_Click(sender As Object, e As EventArgs) Handles bt_readMe.Click
        frm_readMe.Show()
    End Sub

    Private Sub frm_MainDoc_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The empty Catch covers the case where DoWork already quit Word.
        Try
            docApp.Quit()
        Catch ex As Exception

        End Try
    End Sub
End Class
