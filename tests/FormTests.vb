''' <summary>
''' The jobs of the main window, driven through its own controls and events on a real display.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own uniquely named temporary folder, so pictures left by one test never
    ''' show up in another.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "belvolio-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly form As frmImage

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' Dispose disposes every open form, so each test starts from a fresh default instance of
        ' the main window.
        form = Global.BelvoLio.My.MyProject.Forms.frmImage
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied into a list first, because disposing a form removes it from
        ' Application.OpenForms while the loop is still running; this also closes the crop window.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Directory.Delete(folder, True)
    End Sub

    ' A w x h picture, white with a red top-left corner, saved in the format its extension names.
    Private Sub MakePicture(name As String, w As Integer, h As Integer)
        Using bmp As New Bitmap(w, h), g = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            g.FillRectangle(Brushes.Red, 0, 0, 8, 8)
            ' The extension is matched case-insensitively, so "tall.Png" is saved as PNG and
            ' "wide.JPG" as JPEG; any other extension falls through to JPEG.
            Dim format = If(name.ToLower.EndsWith(".png"), ImageFormat.Png, If(name.ToLower.EndsWith(".bmp"), ImageFormat.Bmp, ImageFormat.Jpeg))
            bmp.Save(Path.Combine(folder, name), format)
        End Using
    End Sub

    ' Expands the tree from / down to the test folder and selects it.
    Private Sub OpenFolder()
        Dim node = form.TreeView1.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "/")
        ' The path is split on "/", so "/tmp/belvolio-x" walks "tmp" and then "belvolio-x"; each
        ' level is expanded before its children are searched, and First throws if a part has no
        ' node.
        For Each part In folder.Split("/"c).Where(Function(p) p <> "")
            node.Expand()
            node = node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = part)
        Next
        form.TreeView1.SelectedNode = node
    End Sub

    Private Sub Choose(name As String)
        For Each item As ListViewItem In form.ListView1.Items
            ' The list shows the name without its extension and keeps the extension in the second
            ' column, so "wide" & ".JPG" matches "wide.JPG"; every other item is deselected.
            item.Selected = (item.Text & item.SubItems(1).Text = name)
        Next
        ' The box is repainted so that the sizes and pixels read next reflect the new selection.
        form.pbResize.Refresh()
    End Sub

    Private Sub Click(button As String)
        CType(form.Controls(button), Button).PerformClick()
        form.pbResize.Refresh()
    End Sub

    Private Function RedAt(x As Integer, y As Integer) As Boolean
        ' The pixel is read from the image itself, not the screen; the loose thresholds let JPEG
        ' colour drift still count as red.
        Dim c = CType(form.pbResize.Image, Bitmap).GetPixel(x, y)
        Return c.R > 200 AndAlso c.G < 80 AndAlso c.B < 80
    End Function

    Private Sub Raise(method As String, button As MouseButtons, x As Integer, y As Integer)
        ' OnMouseDown and OnMouseMove are protected members of Control, so they are called through
        ' reflection to raise the picture box's mouse events.
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(form.pbResize, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    <Fact>
    Public Sub MainWindow_HoldsEachDriveAndTheRootsFolders()
        Assert.Equal("BelvoLio", form.Text)
        Assert.Equal(Directory.GetLogicalDrives(), form.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Dim root = form.TreeView1.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "/")
        ' Both sides are sorted, so the order of the tree's nodes does not matter.
        Assert.Equal(New DirectoryInfo("/").GetDirectories().Select(Function(d) d.Name).OrderBy(Function(n) n),
                     root.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub Folder_ListsItsPicturesAndPreviewFitsThePanel()
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        MakePicture("wide.JPG", 200, 100)
        MakePicture("tall.Png", 100, 200)
        MakePicture("c.bmp", 30, 30)
        File.WriteAllText(Path.Combine(folder, "notes.txt"), "not a picture")
        OpenFolder()
        Dim node = form.TreeView1.SelectedNode
        Assert.Equal({"sub"}, node.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' The sub folder and the text file are left out, and the three pictures are listed by name
        ' in sorted order.
        Assert.Equal({"c", "tall", "wide"}, form.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal("3 : Images found ", form.Label3.Text)
        Assert.Equal(folder, form.tsPath.Text)

        Choose("wide.JPG")
        Dim panel = form.plShow, box = form.pbResize
        Assert.Equal("Size = 200 x 100", form.tssSize.Text)
        ' "wide" is third in the sorted list, which gives "3 / 3".
        Assert.Equal("3 / 3", form.Label3.Text)
        Assert.Equal(Path.Combine(folder, "wide.JPG"), form.tsPath.Text)
        Assert.Equal(panel.Width, box.Width)
        Assert.InRange(box.Height, 1, panel.Height - 100)
        ' The wide picture fills the width and is centred vertically: top = (panel height − box
        ' height) / 2.
        Assert.Equal(CInt((panel.Height - box.Height) / 2), box.Top)

        ' The picture that is replaced is disposed, so its width can no longer be read.
        Dim wide = box.Image
        Choose("tall.Png")
        ' Reading a property of a disposed Image throws ArgumentException.
        Assert.Throws(Of ArgumentException)(Function() wide.Width)
        Assert.Equal(panel.Height, box.Height)
        Assert.InRange(box.Width, 1, panel.Width - 100)
        Assert.Equal(CInt((panel.Width - box.Width) / 2), box.Left)
    End Sub

    <Theory>
    <InlineData("turn.jpg")>
    <InlineData("turn.png")>
    Public Sub RotateAndFlip_TurnTheDrawnPicture(name As String)
        MakePicture(name, 60, 30)
        OpenFolder()
        Choose(name)
        Assert.True(RedAt(0, 0))

        Click("pbxRight")
        Assert.Equal(New Size(30, 60), form.pbResize.Image.Size)
        ' Turning right makes 60 x 30 into 30 x 60 and moves the red corner from the top left to
        ' the top right, at x = 29.
        Assert.True(RedAt(29, 0))
        Assert.Equal(form.plShow.Height, form.pbResize.Height)

        Click("pbxRotLeft")
        Assert.Equal(New Size(60, 30), form.pbResize.Image.Size)
        Assert.True(RedAt(0, 0))

        Click("pbxMirror")
        ' A mirror moves the red corner to the far right of the 60-wide picture.
        Assert.True(RedAt(59, 0))
        Assert.False(RedAt(0, 0))
    End Sub

    <Fact>
    Public Sub Crop_ShowsTheDraggedRectangleInTheCropWindow()
        MakePicture("crop.png", 400, 300)
        OpenFolder()
        Choose("crop.png")
        ' Dragged up and to the left, so the rectangle starts where the pointer ends.
        Raise("OnMouseDown", MouseButtons.Left, 90, 70)
        Raise("OnMouseMove", MouseButtons.Left, 40, 30)
        ' A drag from (90, 70) to (40, 30) spans 90 − 40 = 50 by 70 − 30 = 40.
        Assert.Equal("Size = 50 x 40", form.tssCropsize.Text)

        form.btnCrop.PerformClick()
        Dim crop = Global.BelvoLio.My.MyProject.Forms.frmCrop
        Assert.True(crop.Visible)
        Assert.Equal(New Size(50, 40), crop.pbCrop.Image.Size)
    End Sub
End Class
