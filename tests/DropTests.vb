Imports System.Drawing.Imaging
Imports System.IO

Public Class DropTests
    Implements IDisposable

    ' Form1 as the window receives a drop: DragEnter, then DragDrop, with the dropped paths.
    Private Class DropForm
        Inherits Form1

        ''' <summary>
        ''' Shadows is needed because Control already has an Enter event. Effect starts as None, so
        ''' any other value seen afterwards was set by the form's DragEnter handler.
        ''' </summary>
        Public Shadows Function Enter(ByVal format As String, ByVal data As Object) As DragEventArgs
            Dim e As New DragEventArgs(New DataObject(format, data), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
            OnDragEnter(e)
            Return e
        End Function

        ' Clicks the radio button named radio, drops paths and returns the captions of the boxes shown.
        Public Function Drop(ByVal radio As String, ParamArray paths() As String) As List(Of String)
            ' Controls(radio) finds only direct children of the form. Clicking first selects the
            ' swap that the drop will apply.
            CType(Controls(radio), RadioButton).PerformClick()
            ' OnDragDrop runs synchronously inside Boxes, so the timer there can close each modal
            ' box the drop opens and record its caption.
            Return Program.Boxes(Sub() OnDragDrop(Enter(DataFormats.FileDrop, paths)))
        End Function
    End Class

    ' Distinct A, R, G and B in each pixel; the second is half transparent.
    Private Shared ReadOnly Pixels As Color() = {Color.FromArgb(255, 10, 20, 30), Color.FromArgb(128, 40, 80, 120)}
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own random folder and the
    ''' outputs of one test cannot leak into another.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(root, "in")).FullName
    Private ReadOnly form As New DropForm

    Public Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        ' The recursive delete also removes every swapped copy the drops wrote beside the sources.
        Directory.Delete(root, True)
    End Sub

    ' Writes the test image as PNG into the folder under name and returns its path.
    Private Function Save(ByVal name As String) As String
        Dim file = Path.Combine(folder, name)
        Using img As New Bitmap(Pixels.Length, 1)
            For x = 0 To Pixels.Length - 1
                img.SetPixel(x, 0, Pixels(x))
            Next
            ' PNG keeps the alpha channel, so the half-transparent pixel comes back unchanged.
            img.Save(file, ImageFormat.Png)
        End Using
        Return file
    End Function

    ' order names the source channel that lands in R, G and B.
    <Theory>
    <InlineData("RadioButton_RB", "_rb", "BGR")>
    <InlineData("RadioButton_RG", "_rg", "GRB")>
    <InlineData("RadioButton_GB", "_bg", "RBG")>
    Public Sub DropWritesTheSwappedCopyBesideTheSource(ByVal radio As String, ByVal suffix As String, ByVal order As String)
        Dim source = Save("a.png")
        Dim before = File.ReadAllBytes(source)
        ' A single box captioned with the form's title is what a successful conversion shows.
        Assert.Equal({form.Text}, form.Drop(radio, source))
        Using img As New Bitmap(Path.Combine(folder, "a" & suffix & ".png"))
            For x = 0 To Pixels.Length - 1
                Dim c = Pixels(x)
                Dim channel = Function(letter As Char) CInt(If(letter = "R"c, c.R, If(letter = "G"c, c.G, c.B)))
                ' With "BGR", the pixel (255,10,20,30) must come back as (255,30,20,10): R takes
                ' B=30, G keeps 20, and B takes R=10.
                Assert.Equal(Color.FromArgb(c.A, channel(order(0)), channel(order(1)), channel(order(2))).ToArgb(), img.GetPixel(x, 0).ToArgb())
            Next
        End Using
        ' The source file's bytes must stay unchanged.
        Assert.Equal(before, File.ReadAllBytes(source))
    End Sub

    <Fact>
    Public Sub DropReportsABadFileAndConvertsTheOthers()
        Dim bad = Path.Combine(folder, "b.png")
        File.WriteAllText(bad, "not an image")
        ' The captions come in the order of the paths. The error box for the middle file does not
        ' stop c.png from being converted.
        Assert.Equal({form.Text, "エラー", form.Text}, form.Drop("RadioButton_RB", Save("a.png"), bad, Save("c.png")))
        Assert.True(File.Exists(Path.Combine(folder, "a_rb.png")))
        Assert.True(File.Exists(Path.Combine(folder, "c_rb.png")))
        Assert.Equal("ここに画像ファイルをドロップ", form.Controls("LabelStatus").Text)
    End Sub

    <Fact>
    Public Sub OutputFormatFollowsTheExtension()
        form.Drop("RadioButton_RB", Save("a.BMP"), Save("b.jpg"), Save("c.img"))
        ' The extension's case is kept as written, and an unknown extension such as .img still
        ' produces a PNG.
        For Each expected In {("a_rb.BMP", ImageFormat.Bmp), ("b_rb.jpg", ImageFormat.Jpeg), ("c_rb.img", ImageFormat.Png)}
            Using img As New Bitmap(Path.Combine(folder, expected.Item1))
                Assert.Equal(expected.Item2, img.RawFormat)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub DragEnterAcceptsFilesOnly()
        Assert.NotEqual(DragDropEffects.None, form.Enter(DataFormats.FileDrop, {Path.Combine(folder, "a.png")}).Effect)
        ' Text data must be refused even if it looks like a file name.
        Assert.Equal(DragDropEffects.None, form.Enter(DataFormats.Text, "a.png").Effect)
    End Sub

End Class
