' Converts batches of picture files into any of GIF, BMP, JPEG, PNG and TIFF on a Windows form.
' The two open buttons fill lstSS with full source paths, the save button sets the target folder,
' and the convert button checks the inputs, copies the folder into destPath, zeroes fileConverted
' and starts Timer1. Each tick converts only the file at index fileConverted into every checked
' format, then advances the index and updates the progress bar and counter label. When the index
' passes the end of the list, the timer stops.
Imports System.Drawing.Imaging
Public Class Form1
    Dim destFormat As String
    ''' <summary>
    ''' Queue of full source paths. Each open button clears and refills it, and Timer1_Tick reads it
    ''' by index.
    ''' </summary>
    Dim lstSS As New ListBox
    ''' <summary>
    ''' Target folder, copied from txtSave when a run starts, so text typed into that box during a
    ''' run does not move the output.
    ''' </summary>
    Dim destPath As String
    ''' <summary>
    ''' Index in lstSS of the next file to convert, which is also the number of files finished so
    ''' far. butChange resets it to 0 before each run.
    ''' </summary>
    Dim fileConverted As Integer
    ''' <summary>
    ''' Gives the base name that Timer1_Tick joins to destPath and a new extension to build each
    ''' target path.
    ''' </summary>
    Private Function GetFileName(ByVal FullName As String) As String

        Dim filer As String
        ' Takes the text after the last directory separator and cuts it at the last dot, so
        ' "C:\pics\a.b.jpg" gives "a.b". A name with no dot makes Substring(0, -1) throw.
        filer = FullName.Substring(FullName.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
        GetFileName = filer.Substring(0, filer.LastIndexOf("."))
    End Function
    ''' <summary>
    ''' Lists the picture files of the chosen folder. With chbSubfolders checked it also scans each
    ''' immediate subfolder, one level deep only, with the top folder's files listed first.
    ''' </summary>
    Private Sub butOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOpenFolder.Click

        Dim i As Integer
        Dim FolderOpen As New FolderBrowserDialog
        Dim lstFiles() As String
        Dim lstFolders() As String
        Dim k As Integer


        FolderOpen.Description = "我们可以根据您的需求定制各种软件，联系QQ:10000001 ,购买各种技术光盘请访问淘宝店:http://shop.example"
        FolderOpen.ShowDialog()
        ' When the dialog is closed without a choice the path is empty and the method returns
        ' before clearing, so the previous list is kept.
        If FolderOpen.SelectedPath = "" Then
            MsgBox("您没有选择源文件夹！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        lstSS.Items.Clear()
        If chbSubfolders.Checked = True Then
            lstFolders = System.IO.Directory.GetDirectories(FolderOpen.SelectedPath)
            lstFiles = System.IO.Directory.GetFiles(FolderOpen.SelectedPath)
            If lstFiles.Length <> 0 Then
                For i = 0 To lstFiles.Length - 1
                    ' The name must end in a dot and one of the five extensions of the file dialog's
                    ' filter, in any case, so "X.JPG" is added and "x.jpeg" is not.
                    If lstFiles(i).EndsWith(".gif", StringComparison.OrdinalIgnoreCase) Or lstFiles(i).EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Or lstFiles(i).EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Or lstFiles(i).EndsWith(".png", StringComparison.OrdinalIgnoreCase) Or lstFiles(i).EndsWith(".tif", StringComparison.OrdinalIgnoreCase) Then
                        lstSS.Items.Add(lstFiles(i))
                    End If

                Next
            End If
            If lstFolders.Length <> 0 Then
                For i = 0 To lstFolders.Length - 1
                    ' lstFiles is reused for each subfolder. The top folder's matches are already
                    ' in lstSS, so overwriting the array loses nothing.
                    lstFiles = System.IO.Directory.GetFiles(lstFolders(i))
                    If lstFiles.Length <> 0 Then
                        For k = 0 To lstFiles.Length - 1
                            If lstFiles(k).EndsWith(".gif", StringComparison.OrdinalIgnoreCase) Or lstFiles(k).EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Or lstFiles(k).EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Or lstFiles(k).EndsWith(".png", StringComparison.OrdinalIgnoreCase) Or lstFiles(k).EndsWith(".tif", StringComparison.OrdinalIgnoreCase) Then
                                lstSS.Items.Add(lstFiles(k))
                            End If

                        Next
                    End If

                Next
            End If
        Else
            Dim lstFiles2() As String
            lstFiles2 = System.IO.Directory.GetFiles(FolderOpen.SelectedPath)
            If lstFiles2.Length <> 0 Then
                For i = 0 To lstFiles2.Length - 1

                    If lstFiles2(i).EndsWith(".gif", StringComparison.OrdinalIgnoreCase) Or lstFiles2(i).EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Or lstFiles2(i).EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Or lstFiles2(i).EndsWith(".png", StringComparison.OrdinalIgnoreCase) Or lstFiles2(i).EndsWith(".tif", StringComparison.OrdinalIgnoreCase) Then
                        lstSS.Items.Add(lstFiles2(i))

                    End If


                Next
            End If
        End If
        ' The count is of the whole rebuilt list, top folder and subfolders together.
        MsgBox("源目录下共有" & lstSS.Items.Count & "个图片文件", MsgBoxStyle.Information, "提示")
        ' butChange refuses to start while txtOpen is empty, so this line also records that a
        ' source was chosen.
        txtOpen.Text = FolderOpen.SelectedPath
    End Sub

    Private Sub butOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOpenFile.Click
        Dim i As Integer
        Dim openFile As New OpenFileDialog
        Dim lstFiles() As String

        ' Each filter entry shows a single extension, so one selection holds files of only one
        ' type.
        openFile.Filter = "BMP文件*.bmp|*.bmp|GIF文件*.gif|*.gif|Jpeg文件*.jpg|*.jpg|PNG文件*.png|*.png|TIFF文件*.tif|*.tif"
        openFile.Multiselect = True
        openFile.ShowDialog()
        lstFiles = openFile.FileNames
        ' Cancelling gives an empty FileNames array, so the current list is left as it was.
        If lstFiles.Length = 0 Then
            MsgBox("您没有选择源文件！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Picking files replaces the whole list, as picking a folder does.
        lstSS.Items.Clear()
        For i = 0 To lstFiles.Length - 1
            lstSS.Items.Add(lstFiles(i))
        Next
        ' Shows the folder of the first selected file, so "C:\pics\a.jpg" gives "C:\pics".
        txtOpen.Text = lstFiles(0).Substring(0, lstFiles(0).LastIndexOf(IO.Path.DirectorySeparatorChar))
        MsgBox("您选择了" & lstFiles.Length & "个文件", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts with JPEG as the target format and the first naming option selected.
        chbJPEG.Checked = True
        rbADD1.Checked = True
    End Sub

    Private Sub chbAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbAll.CheckedChanged
        ' Setting All on or off sets all five format boxes the same way, so clearing All also
        ' clears formats that were ticked one by one.
        If chbAll.Checked = True Then
            chbGIF.Checked = True
            chbJPEG.Checked = True
            chbPNG.Checked = True
            chbBMP.Checked = True
            chbTIFF.Checked = True
        Else
            chbGIF.Checked = False
            chbJPEG.Checked = False
            chbPNG.Checked = False
            chbBMP.Checked = False
            chbTIFF.Checked = False
        End If
    End Sub

    Private Sub butSaveFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveFolder.Click
        Dim FolderOpen As New FolderBrowserDialog
        FolderOpen.Description = "我们可以根据您的需求定制各种软件，联系QQ:10000001 ,购买各种技术光盘请访问淘宝店:http://shop.example"
        FolderOpen.ShowDialog()
        If FolderOpen.SelectedPath = "" Then
            MsgBox("您没有选择目的文件夹！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        txtSave.Text = FolderOpen.SelectedPath
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' A run started with an empty list stops at the first tick instead of indexing into it.
        If lstSS.Items.Count = 0 Then
            Timer1.Enabled = False
            MsgBox("没有要转换的文件!", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' With 3 files, ticks convert indexes 0, 1 and 2, and the fourth tick sees 3 > 2, stops
        ' the timer and reports completion.
        If fileConverted > lstSS.Items.Count - 1 Then
            Timer1.Enabled = False
            MsgBox("转换完成", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim g As System.Drawing.Image
        Dim b As System.Drawing.Image
        Dim j As System.Drawing.Image
        Dim p As System.Drawing.Image
        Dim t As System.Drawing.Image
        ' A file that cannot be read, or a target that cannot be written, is reported below.
        On Error GoTo ConvertFailed
        ' Each checked format loads the source again, picks a target name, saves and disposes.
        ' Formats run in the order GIF, BMP, JPEG, PNG, TIFF.
        If chbGIF.Checked = True Then
            g = System.Drawing.Image.FromFile(CStr(lstSS.Items(fileConverted)))
            ' A name clash is judged only against the plain target name. For "a.jpg" with "a.gif"
            ' already present, rbADD1 with txtADD1 "new_" saves "new_a.gif", rbADD2 with txtADD2
            ' "_2" saves "a_2.gif", and rbADD3 writes over "a.gif".
            If System.IO.File.Exists(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".gif") Then
                If rbADD1.Checked = True Then
                    g.Save(destPath & IO.Path.DirectorySeparatorChar & txtADD1.Text & GetFileName(CStr(lstSS.Items(fileConverted))) & ".gif", System.Drawing.Imaging.ImageFormat.Gif)
                End If
                If rbADD2.Checked = True Then
                    g.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & txtADD2.Text & ".gif", System.Drawing.Imaging.ImageFormat.Gif)
                End If
                If rbADD3.Checked = True Then
                    g.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".gif", System.Drawing.Imaging.ImageFormat.Gif)
                End If
            Else
                ' With no file of that name in the folder, the plain name is used whatever naming
                ' option is selected.
                g.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".gif", System.Drawing.Imaging.ImageFormat.Gif)

            End If
            ' Disposing releases the source file, which FromFile keeps open for as long as the
            ' image lives.
            g.Dispose()
        End If
        If chbBMP.Checked = True Then
            b = System.Drawing.Image.FromFile(CStr(lstSS.Items(fileConverted)))
            If System.IO.File.Exists(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".bmp") Then
                If rbADD1.Checked = True Then
                    b.Save(destPath & IO.Path.DirectorySeparatorChar & txtADD1.Text & GetFileName(CStr(lstSS.Items(fileConverted))) & ".bmp", System.Drawing.Imaging.ImageFormat.Bmp)
                End If
                If rbADD2.Checked = True Then
                    b.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & txtADD2.Text & ".bmp", System.Drawing.Imaging.ImageFormat.Bmp)
                End If
                If rbADD3.Checked = True Then
                    b.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".bmp", System.Drawing.Imaging.ImageFormat.Bmp)
                End If
            Else
                b.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".bmp", System.Drawing.Imaging.ImageFormat.Bmp)

            End If

            b.Dispose()
        End If

        If chbJPEG.Checked = True Then
            j = System.Drawing.Image.FromFile(CStr(lstSS.Items(fileConverted)))
            If System.IO.File.Exists(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".jpg") Then
                If rbADD1.Checked = True Then
                    j.Save(destPath & IO.Path.DirectorySeparatorChar & txtADD1.Text & GetFileName(CStr(lstSS.Items(fileConverted))) & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
                If rbADD2.Checked = True Then
                    j.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & txtADD2.Text & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
                If rbADD3.Checked = True Then
                    j.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
            Else
                j.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)

            End If

            j.Dispose()
        End If
        If chbPNG.Checked = True Then
            p = System.Drawing.Image.FromFile(CStr(lstSS.Items(fileConverted)))
            If System.IO.File.Exists(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".png") Then
                If rbADD1.Checked = True Then
                    p.Save(destPath & IO.Path.DirectorySeparatorChar & txtADD1.Text & GetFileName(CStr(lstSS.Items(fileConverted))) & ".png", System.Drawing.Imaging.ImageFormat.Png)
                End If
                If rbADD2.Checked = True Then
                    p.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & txtADD2.Text & ".png", System.Drawing.Imaging.ImageFormat.Png)
                End If
                If rbADD3.Checked = True Then
                    p.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".png", System.Drawing.Imaging.ImageFormat.Png)
                End If
            Else
                p.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".png", System.Drawing.Imaging.ImageFormat.Png)

            End If

            p.Dispose()
        End If
        If chbTIFF.Checked = True Then
            t = System.Drawing.Image.FromFile(CStr(lstSS.Items(fileConverted)))
            If System.IO.File.Exists(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".tif") Then
                If rbADD1.Checked = True Then
                    t.Save(destPath & IO.Path.DirectorySeparatorChar & txtADD1.Text & GetFileName(CStr(lstSS.Items(fileConverted))) & ".tif", System.Drawing.Imaging.ImageFormat.Tiff)
                End If
                If rbADD2.Checked = True Then
                    t.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & txtADD2.Text & ".tif", System.Drawing.Imaging.ImageFormat.Tiff)
                End If
                If rbADD3.Checked = True Then
                    t.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".tif", System.Drawing.Imaging.ImageFormat.Tiff)
                End If
            Else
                t.Save(destPath & IO.Path.DirectorySeparatorChar & GetFileName(CStr(lstSS.Items(fileConverted))) & ".tif", System.Drawing.Imaging.ImageFormat.Tiff)

            End If

            t.Dispose()
        End If
' Reached both after a normal conversion and through Resume after an error. In the error case the
' formats after the failing one are skipped for that file.
NextFile:
        fileConverted = fileConverted + 1
        ' Maximum is set again on every tick from the current list size. With 4 files, after the
        ' second file the bar stands at 2 of 4 and the label reads "2/4".
        pb1.Maximum = lstSS.Items.Count
        pb1.Value = fileConverted
        L7.Text = CStr(fileConverted) + "/" + CStr(lstSS.Items.Count)
        Exit Sub
ConvertFailed:
        ' The timer stops while the message is shown, so no tick meets the same file again; the
        ' run then goes on with the next file.
        Timer1.Enabled = False
        ' The message names the failing source path and adds the runtime error text.
        MsgBox("无法转换：" & CStr(lstSS.Items(fileConverted)) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "提示")
        Timer1.Enabled = True
        Resume NextFile
    End Sub

    Private Sub butChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butChange.Click
        Dim formatChosen As Boolean = False
        ' A run needs a source chosen, a target folder and at least one listed file.
        If txtOpen.Text = "" Or txtSave.Text = "" Or lstSS.Items.Count = 0 Then
            MsgBox("请先设置必要的条件！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The loop only asks whether any of the five format boxes is checked. The order of the
        ' cases makes no difference.
        For i As Integer = 1 To 5

            Select Case i
                Case 1
                    If chbGIF.Checked Then formatChosen = True
                Case 2
                    If chbTIFF.Checked Then formatChosen = True
                Case 3
                    If chbPNG.Checked Then formatChosen = True
                Case 4
                    If chbJPEG.Checked Then formatChosen = True
                Case 5
                    If chbBMP.Checked Then formatChosen = True
            End Select
        Next
        If formatChosen = False Then
            MsgBox("你没有选择要转换的格式！", MsgBoxStyle.Information, "提示")

            Exit Sub
        End If

        ' Resetting the index here makes each press of the button start again from the first
        ' listed file.
        destPath = txtSave.Text
        fileConverted = 0
        ' From here the work is done tick by tick in Timer1_Tick, one file per tick.
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' End stops the whole process at once, without closing the form the usual way.
    ''' </summary>
    Private Sub butExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExit.Click
        End
    End Sub


End Class
