Imports System.Drawing.Imaging
Imports System.Reflection

Public Class ConvertTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh pair of temporary folders, and Dispose deletes both of them
    ''' afterwards.
    ''' </summary>
    Private ReadOnly source As String = Ui.NewFolder()
    Private ReadOnly dest As String = Ui.NewFolder()

    ''' <summary>
    ''' The two sources have different sizes (40x30 PNG, 20x10 JPEG), so each converted file can be
    ''' matched to its source by size as well as by format.
    ''' </summary>
    Sub New()
        Using a As New Bitmap(40, 30), b As New Bitmap(20, 10)
            a.Save(Path.Combine(source, "a.png"), ImageFormat.Png)
            b.Save(Path.Combine(source, "b.jpg"), ImageFormat.Jpeg)
        End Using
    End Sub

    <Fact>
    Sub AllChecksEveryFormatAndUncheckingItClearsThem()
        Using ui As New Ui
            ' Select is lazy, so each Assert.All looks the five boxes up again, after the latest
            ' change to chbAll.
            Dim formats = {"chbBMP", "chbGIF", "chbJPEG", "chbPNG", "chbTIFF"}.Select(Function(name) ui.Find(Of CheckBox)(name))
            ui.Find(Of CheckBox)("chbAll").Checked = True
            Assert.All(formats, Sub(format) Assert.True(format.Checked))
            ui.Find(Of CheckBox)("chbAll").Checked = False
            Assert.All(formats, Sub(format) Assert.False(format.Checked))
        End Using
    End Sub

    <Fact>
    Sub ConvertsEachSourceIntoEachCheckedFormat()
        Using ui As New Ui
            ui.Find(Of CheckBox)("chbAll").Checked = True
            Prepare(ui)
            Assert.Equal("转换完成", Run(ui))
            ' L7 shows processed over total sources.
            Assert.Equal("2/2", ui.Find(Of Label)("L7").Text)
            ' Two sources times five checked formats gives 10 output files.
            Assert.Equal(10, Directory.GetFiles(dest).Length)
            Dim formats = {ImageFormat.Bmp, ImageFormat.Gif, ImageFormat.Jpeg, ImageFormat.Png, ImageFormat.Tiff}
            Dim extensions = {".bmp", ".gif", ".jpg", ".png", ".tif"}
            For Each name In {"a.png", "b.jpg"}
                Using original = Image.FromFile(Path.Combine(source, name))
                    For i = 0 To 4
                        ' Each output keeps the source's base name and takes the format's
                        ' extension, with .jpg for JPEG and .tif for TIFF; for example, b.jpg
                        ' converted to GIF becomes b.gif.
                        Using converted = Image.FromFile(Path.Combine(dest, Path.GetFileNameWithoutExtension(name) & extensions(i)))
                            Assert.Equal(formats(i), converted.RawFormat)
                            Assert.Equal(original.Size, converted.Size)
                        End Using
                    Next
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Sub TakenNameGetsThePrefixOrTheSuffixOrIsOverwritten()
        Using ui As New Ui
            Prepare(ui)
            ' The first run, with the default JPEG and prefix settings, only fills the destination
            ' with a.jpg and b.jpg, so its message isn't checked.
            Run(ui)
            ' Both names are now taken, so this run writes BAK_a.jpg and BAK_b.jpg.
            Assert.Equal("转换完成", Run(ui))
            ui.Find(Of RadioButton)("rbADD2").Checked = True
            ' With rbADD2, the taken names get the suffix instead, giving a_BAK.jpg and b_BAK.jpg.
            Assert.Equal("转换完成", Run(ui))
            Using small As New Bitmap(3, 3)
                ' A 3x3 a.jpg makes overwriting visible: after the rbADD3 run it must be 40x30
                ' again.
                small.Save(Path.Combine(dest, "a.jpg"), ImageFormat.Jpeg)
            End Using
            ui.Find(Of RadioButton)("rbADD3").Checked = True
            Assert.Equal("转换完成", Run(ui))

            ' Six names and no more show that the overwrite run created no new file.
            Assert.Equal({"BAK_a.jpg", "BAK_b.jpg", "a.jpg", "a_BAK.jpg", "b.jpg", "b_BAK.jpg"}, DestinationNames())
            Using overwritten = Image.FromFile(Path.Combine(dest, "a.jpg"))
                Assert.Equal(New Size(40, 30), overwritten.Size)
            End Using
        End Using
    End Sub

    <Fact>
    Sub UnreadableFileIsReportedAndTheRunGoesOn()
        ' The file has an image extension, so it is counted as a source, but it can't be decoded
        ' as an image.
        File.WriteAllText(Path.Combine(source, "c.png"), "not an image")
        Using ui As New Ui
            Prepare(ui)
            ' Run returns the error naming the bad file, then WaitForMessage picks up the
            ' completion message that follows it.
            Assert.StartsWith("无法转换：" & Path.Combine(source, "c.png"), Run(ui))
            Assert.Equal("转换完成", ui.WaitForMessage())
            ' The counter includes the failed file, but only the two good sources produce output.
            Assert.Equal("3/3", ui.Find(Of Label)("L7").Text)
            Assert.Equal({"a.jpg", "b.jpg"}, DestinationNames())
        End Using
    End Sub

    <Fact>
    Sub RefusesWithoutSourceAndDestinationOrWithoutFormat()
        Using ui As New Ui
            ' Timer1 is read by reflection; while it stays disabled, no run has started.
            Dim timer = CType(GetType(JiePingLuanJian.Form1).GetProperty("Timer1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(ui.Form), Timer)
            Assert.Equal("请先设置必要的条件！", ui.Click("butChange"))
            Assert.False(timer.Enabled)
            Prepare(ui)
            ' JPEG is the only format these tests see checked at start, so clearing it leaves
            ' none.
            ui.Find(Of CheckBox)("chbJPEG").Checked = False
            Assert.Equal("你没有选择要转换的格式！", ui.Click("butChange"))
            Assert.False(timer.Enabled)
        End Using
    End Sub

    ''' <summary>Picks the source folder and the destination through their buttons.</summary>
    Private Sub Prepare(ui As Ui)
        ui.Click("butOpenFolder", Ui.ChooseFolder(source))
        ui.Click("butSaveFolder", Ui.ChooseFolder(dest))
    End Sub

    ''' <summary>Clicks 转换 and returns the message that ends the run.</summary>
    Private Function Run(ui As Ui) As String
        ui.Click("butChange")
        ' Click's own result is dropped; WaitForMessage then returns the first message that
        ' arrives after it starts, or Nothing after 60 seconds.
        Return ui.WaitForMessage()
    End Function

    ''' <summary>The names of the files in the destination, in ordinal order.</summary>
    Private Function DestinationNames() As IEnumerable(Of String)
        ' Ordinal order sorts uppercase before lowercase, which is why the BAK_ names come first.
        Return Directory.GetFiles(dest).Select(AddressOf Path.GetFileName).OrderBy(Function(f) f, StringComparer.Ordinal)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(source, True)
        Directory.Delete(dest, True)
    End Sub
End Class
