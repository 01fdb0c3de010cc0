' Drives the real forms as a user does, under Xvfb: each dialog and message box is answered from
' another thread once it is open, and a click's own modal loop runs on the test's thread.
Public Class FormTests

    Private Shared Function Folder(ParamArray files() As String) As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Directory.CreateDirectory(path)
        For Each name In files
            File.WriteAllText(IO.Path.Combine(path, name), "Text of " & name)
        Next
        Return path
    End Function

    ' Waits for the open form titled title, answers it on its own thread, and gives the message
    ' that it shows (a message box's text).
    Private Shared Function Answer(title As String, act As Action(Of Form)) As Task(Of String)
        Return Task.Run(Function()
                            For i = 1 To 1200
                                Thread.Sleep(100)
                                Try
                                    For Each f As Form In Application.OpenForms
                                        If f.Text = title AndAlso f.Visible Then
                                            Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)
                                            ' Mono's Invoke reads the handle too, so the cross-thread check goes off to answer.
                                            Control.CheckForIllegalCrossThreadCalls = False
                                            f.Invoke(Sub() act(f))
                                            Return CStr(message)
                                        End If
                                    Next
                                Catch ex As InvalidOperationException
                                End Try
                            Next
                            Return "no form titled " & title
                        End Function)
    End Function

    ' Answers the next folder dialog as a user does: opens the tree down to path, selects it and
    ' clicks OK; Nothing cancels it.
    Private Shared Sub Pick(path As String)
        Answer("Browse For Folder", Sub(f)
                                        If path Is Nothing Then f.CancelButton.PerformClick() : Return
                                        Dim tree = f.Controls.OfType(Of TreeView).Single()
                                        Opened(tree, tree.Nodes, path, True)
                                        f.AcceptButton.PerformClick()
                                    End Sub)
    End Sub

    ' Opens the nodes that lead to path (the top one, "My Computer" and each folder above path)
    ' and selects the node of path.
    Private Shared Function Opened(tree As TreeView, nodes As TreeNodeCollection, path As String, top As Boolean) As Boolean
        For Each node As TreeNode In nodes
            Dim real = CStr(node.GetType().GetProperty("RealPath").GetValue(node))
            If real = path Then tree.SelectedNode = node : Return True
            If top OrElse real = "MyComputer://" OrElse path.StartsWith(real.TrimEnd("/"c) & "/") Then
                node.Expand()
                If Opened(tree, node.Nodes, path, False) Then Return True
            End If
        Next
        Return False
    End Function

    Private Shared Function Shown() As frm_MainDoc
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim form As New frm_MainDoc
        form.Show()
        Return form
    End Function

    ' The folders picked through the dialogs; a folder of Nothing is not picked.
    Private Shared Function Picked(folderIn As String, folderOut As String) As frm_MainDoc
        Dim form = Shown()
        Pick(folderIn)
        form.bt_In.PerformClick()
        If folderOut IsNot Nothing Then
            Pick(folderOut)
            form.bt_Out.PerformClick()
        End If
        Return form
    End Function

    ' Clicks Convert, answers the message box titled title with OK, and waits for the window to
    ' close; gives the box's text.
    Private Shared Function Converted(form As frm_MainDoc, title As String) As String
        Dim box = Answer(title, Sub(f) f.AcceptButton.PerformClick())
        form.bt_Convert.PerformClick()
        Dim i = 0
        Do Until form.IsDisposed OrElse i > 2400
            Application.DoEvents()
            Thread.Sleep(50)
            i += 1
        Loop
        Assert.True(form.IsDisposed)
        Return box.Result
    End Function

    <Fact>
    Public Sub Start_ShowsTheMainWindowWithItsIcon()
        Dim icon As Drawing.Icon = Nothing
        Dim window = Answer("DOC to DOCX", Sub(f)
                                               icon = f.Icon
                                               f.Close()
                                           End Sub)
        Call New DOCtoDOCX1.My.MyApplication().Run({})
        window.Wait()
        Assert.NotNull(icon)
    End Sub

    <Fact>
    Public Sub InputFolder_ListsLowercaseDocFiles_AndCancelClearsTheList()
        Dim dir = Folder("a.doc", "b.doc", "c.docx", "D.DOC")
        Dim form = Picked(dir, Nothing)
        Assert.Equal(dir, form.tb_folderIn.Text)
        Assert.Equal("2 Files Found!", form.lb_files.Items(0))
        Assert.Equal({Path.Combine(dir, "a.doc"), Path.Combine(dir, "b.doc")}, form.lb_files.Items.Cast(Of String).Skip(1).OrderBy(Function(s) s))
        Pick(Nothing)
        form.bt_In.PerformClick()
        Assert.Empty(form.lb_files.Items)
        form.Close()
    End Sub

    <Fact>
    Public Sub OutputFolder_ShowsThePickedPath()
        Dim dir = Folder()
        Dim form = Picked(Folder(), dir)
        Assert.Equal(dir, form.tb_folderOut.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub Convert_SavesEachDocFileAsDocx()
        Dim dir = Folder("one.txt", "two.txt", "c.docx", "D.DOC")
        Process.Start("soffice", "--headless --convert-to doc --outdir " & dir & " " & Path.Combine(dir, "one.txt") & " " & Path.Combine(dir, "two.txt")).WaitForExit()
        File.Delete(Path.Combine(dir, "one.txt"))
        File.Delete(Path.Combine(dir, "two.txt"))
        Dim out = Folder()
        Dim form = Picked(dir, out)
        ' The cross-thread check is on, as under a debugger, until the worker's first progress (Mono's
        ' message box from the worker fails it): a control touched by the worker before that fails the
        ' run with a "Critical error!" box, answered so that the test fails.
        Control.CheckForIllegalCrossThreadCalls = True
        AddHandler form.bworkwer.ProgressChanged, Sub() Control.CheckForIllegalCrossThreadCalls = False
        Answer("Critical error!", Sub(f) f.AcceptButton.PerformClick())
        Assert.Equal("All files converted! Closing program", Converted(form, "Done!"))
        Assert.Equal(100, form.pbar_1.Value)
        Assert.Equal({"one.docx", "two.docx"}, Directory.GetFiles(out).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        For Each name In {"one", "two"}
            Using docx = IO.Compression.ZipFile.OpenRead(Path.Combine(out, name & ".docx"))
                Assert.Contains("Text of " & name & ".txt", New StreamReader(docx.GetEntry("word/document.xml").Open()).ReadToEnd())
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Convert_RefusesWithoutDocFilesOrValidFolders_AndWritesNothing()
        Dim noDoc = Folder("c.docx")
        Assert.Equal("No doc files found in " & noDoc, Converted(Picked(noDoc, Folder()), "Error"))
        Assert.Equal("Select a valid output folder!", Converted(Picked(Folder("a.doc"), Nothing), "Error"))
        Dim same = Folder("a.doc")
        Assert.Equal("Please select diferent folders for input and output!", Converted(Picked(same, same), "Error"))
        Assert.Single(Directory.GetFiles(same))
        Dim removed = Folder()
        Dim form = Picked(Folder("a.doc"), removed)
        Directory.Delete(removed)
        Assert.StartsWith("Critical error: Make sure you have writing rights on the output folder.", Converted(form, "Critical"))
        Assert.False(Directory.Exists(removed))
    End Sub

    <Fact>
    Public Sub Close_ClosesTheWindow()
        Dim form = Shown()
        form.bt_Close.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub ReadMe_OpensTheHelpWindow()
        Dim form = Shown()
        form.bt_readMe.PerformClick()
        Dim readMe = Application.OpenForms.OfType(Of frm_readMe).Single()
        Assert.True(readMe.Visible)
        Assert.True(readMe.tb_readMe.ReadOnly)
        Assert.Contains("Convert", readMe.tb_readMe.Text)
        readMe.Close()
        form.Close()
    End Sub
End Class
