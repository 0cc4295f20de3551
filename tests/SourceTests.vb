''' <summary>
''' Checks how sources and the destination are chosen. Picking files replaces the list and shows
''' their folder, and picking a folder counts its images, adding direct subfolders only when
''' chbSubfolders is checked. Cancelling leaves the earlier choice in place.
''' </summary>
Public Class SourceTests
    Implements IDisposable

    ''' <summary>
    ''' The files are empty, so only their names matter: notes.txt is not an image, F.JPG tests an
    ''' uppercase extension, and sub/deep/e.png is two levels down.
    ''' </summary>
    Private ReadOnly root As String = Ui.NewFolder("a.png", "b.jpg", "c.bmp", "F.JPG", "notes.txt", "sub/d.gif", "sub/deep/e.png")

    <Fact>
    Sub ChosenFilesReplaceTheList()
        Dim a = Path.Combine(root, "a.png"), b = Path.Combine(root, "b.jpg")
        Using ui As New Ui
            ui.Click("butOpenFile", Ui.ChooseFiles(Path.Combine(root, "sub"), "d.gif"))
            Assert.Equal("您选择了2个文件", ui.Click("butOpenFile", Ui.ChooseFiles(root, "a.png", "b.jpg")))
            Assert.Equal({a, b}, ui.Sources())
            Assert.Equal(root, ui.Find(Of TextBox)("txtOpen").Text)

            Assert.Equal("您没有选择源文件！", ui.Click("butOpenFile", Ui.Cancel))
            Assert.Equal({a, b}, ui.Sources())
            Assert.Equal(root, ui.Find(Of TextBox)("txtOpen").Text)
        End Using
    End Sub

    <Fact>
    Sub FolderGivesItsImagesAndThoseOfDirectSubfolders()
        Using ui As New Ui
            ' The 4 are a.png, b.jpg, c.bmp and F.JPG; with subfolders, sub/d.gif makes 5, and
            ' e.png is still left out.
            Assert.Equal("源目录下共有4个图片文件", ui.Click("butOpenFolder", Ui.ChooseFolder(root)))
            Assert.Equal(root, ui.Find(Of TextBox)("txtOpen").Text)
            ui.Find(Of CheckBox)("chbSubfolders").Checked = True
            Assert.Equal("源目录下共有5个图片文件", ui.Click("butOpenFolder", Ui.ChooseFolder(root)))
            ' Cutting the root and its separator leaves paths relative to root.
            Dim names = ui.Sources().Select(Function(f) f.Substring(root.Length + 1)).OrderBy(Function(f) f, StringComparer.Ordinal)
            Assert.Equal({"F.JPG", "a.png", "b.jpg", "c.bmp", "sub/d.gif"}, names)

            Assert.Equal("您没有选择源文件夹！", ui.Click("butOpenFolder", Ui.Cancel))
            Assert.Equal(5, ui.Sources().Length)
            Assert.Equal(root, ui.Find(Of TextBox)("txtOpen").Text)
        End Using
    End Sub

    <Fact>
    Sub DestinationShowsTheChosenFolder()
        Using ui As New Ui
            Assert.Equal("您没有选择目的文件夹！", ui.Click("butSaveFolder", Ui.Cancel))
            Assert.Equal("", ui.Find(Of TextBox)("txtSave").Text)
            ui.Click("butSaveFolder", Ui.ChooseFolder(root))
            Assert.Equal(root, ui.Find(Of TextBox)("txtSave").Text)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(root, True)
    End Sub
End Class
