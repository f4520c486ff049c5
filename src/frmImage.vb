' Lets the user browse local drives in a tree, list the image files of the chosen folder, view one
' picture fitted into a panel, and drag a rectangle over it to crop. Loading adds each drive with
' its first-level folders, and each expansion loads one level further down. Selecting a folder
' calls ShowFiles, which stores the folder in strDirectory. Picking a list item joins that folder
' with the item's name and extension to load the picture, and redopic then sizes it. The mouse
' handlers keep the crop fields in picture-box pixels, and btnCrop_Click reads them against a copy
' scaled to the box, so the crop matches what is on screen.
Imports System.IO
Public Class frmImage

    ''' <summary>
    ''' Folder last passed to ShowFiles; the list selection handler joins it with file names to
    ''' build full paths.
    ''' </summary>
    Private strDirectory As String
    Dim cropBitmap As Drawing.Bitmap
    ''' <summary>
    ''' cropX, cropY, cropWidth and cropHeight are the selection in pbResize client pixels; oCropX
    ''' and oCropY are the press point, used as the fixed corner while dragging in any direction.
    ''' </summary>
    Dim cropX, cropY, cropWidth, cropHeight, oCropX, oCropY As Integer
    Public cropPen As Drawing.Pen
    ''' <summary>
    ''' These three settings are read at each left press to build cropPen, so a change takes effect
    ''' from the next press.
    ''' </summary>
    Public cropPenSize As Integer = 0
    Public cropDashStyle As System.Drawing.Drawing2D.DashStyle = Drawing2D.DashStyle.Dash
    Public cropPenColor As System.Drawing.Color = Color.Aqua

    Private DesignX, DesignY As Integer
    Private Sub frmImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ' Screen.FromControl picks the monitor holding most of the form, so with several monitors
        ' this reports that monitor's bounds.
        MsgBox("Current screen resolution is " & Screen.FromControl(Me).Bounds.Size.ToString)
    End Sub

    Private Sub frmImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DesignX = 800
        DesignY = 600
        AutoScaleMode = Windows.Forms.AutoScaleMode.Font
        TreeView1.BeginUpdate()
        ' FullPath joins node texts with this separator; a drive node "C:\" with child "Windows"
        ' gives "C:\\Windows", and that string is what AddDirectories and ShowFiles receive.
        TreeView1.PathSeparator = Path.DirectorySeparatorChar

        Dim strDrive As String, tnDrive As TreeNode
        Dim astrDrives As String() = Directory.GetLogicalDrives()

        For Each strDrive In astrDrives
            tnDrive = New TreeNode(strDrive, 0, 0)
            TreeView1.Nodes.Add(tnDrive)

            ' The A:\ drive is added but its folders are not scanned. C:\ is selected, which
            ' raises AfterSelect, so its files are listed as soon as the form loads.
            If Not strDrive = "A:\" Then
                AddDirectories(tnDrive)
                If strDrive = "C:\" Then
                    TreeView1.SelectedNode = tnDrive
                End If
            End If
        Next

        TreeView1.EndUpdate()

    End Sub
    Public Sub AddDirectories(ByVal tn As TreeNode)

        ' Clearing first lets the same node be filled again on every expansion of its parent
        ' without duplicating children.
        tn.Nodes.Clear()  ' Clear the directory. 

        Dim astrDirectories() As DirectoryInfo
        Dim strFullPath As String = tn.FullPath.Replace("//", "/")
        Dim di As New DirectoryInfo(strFullPath)
        ' If listing fails, for example on a drive that is not ready or a folder without access,
        ' the node is left with no children and shows no expand marker.
        Try
            astrDirectories = di.GetDirectories
        Catch ex As Exception
            ' Do Nothing
            Return
        End Try

        Dim dir As DirectoryInfo, tnDir As TreeNode

        For Each dir In astrDirectories
            ' Image indexes 1 and 2 are the folder's normal and selected icons; drive nodes use 0
            ' for both.
            tnDir = New TreeNode(dir.Name, 1, 2)
            tn.Nodes.Add(tnDir)
        Next
    End Sub
    ' "tvea" is a "TreeViewEventArgs" object.
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal tvea As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' The count shown is of the filtered image list, not of all files in the folder.
        ShowFiles(tvea.Node.FullPath.Replace("//", "/"))
        Label3.Text = ListView1.Items.Count.ToString & " : Images found "
        tsPath.Text = Me.strDirectory
    End Sub
    Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        TreeView1.BeginUpdate()
        ' "tn" is the TreeNode being expanded. 
        Dim tn As TreeNode

        ' Children of the expanding node get their own children now, so their expand markers are
        ' correct before they are opened; each expansion lists these folders again.
        For Each tn In e.Node.Nodes
            AddDirectories(tn)
        Next

        TreeView1.EndUpdate()
    End Sub
    ''' <summary>
    ''' End stops the whole application at once whenever this form's Leave event is raised.
    ''' </summary>
    Private Sub frmImage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        End
    End Sub
    Public Sub ShowFiles(ByVal strDirectory As String)
        Me.strDirectory = strDirectory

        Dim astrFiles() As FileInfo
        Dim di As New DirectoryInfo(strDirectory)

        ' ListView.Clear removes the columns as well as the items, so the columns are added again
        ' on every call.
        ListView1.Clear()
        ListView1.View = View.Details


        Dim fi As FileInfo, lvi As ListViewItem

        With ListView1.Columns
            .Add("Name", 120, HorizontalAlignment.Left)
            .Add("Ext", 40, HorizontalAlignment.Left)
        End With

        ' If the folder cannot be listed, the list stays empty with headers only, while
        ' strDirectory already holds the new folder.
        Try
            astrFiles = di.GetFiles()
        Catch
            Return
        End Try

        For Each fi In astrFiles
            ' The extension is compared after ToUpper, so "photo.Jpg" yields ".JPG" and is listed;
            ' extensions such as ".tiff" or ".jpe" are not.
            If Path.GetExtension(fi.Name).ToUpper = ".JPG" _
               Or Path.GetExtension(fi.Name).ToUpper = ".BMP" _
               Or Path.GetExtension(fi.Name).ToUpper = ".JPEG" _
               Or Path.GetExtension(fi.Name).ToUpper = ".EMF" _
               Or Path.GetExtension(fi.Name).ToUpper = ".WMF" _
               Or Path.GetExtension(fi.Name).ToUpper = ".GIF" _
               Or Path.GetExtension(fi.Name).ToLower = ".gif" _
               Or Path.GetExtension(fi.Name).ToUpper = ".TIF" _
               Or Path.GetExtension(fi.Name).ToLower = ".tif" _
               Or Path.GetExtension(fi.Name).ToUpper = ".ICO" _
               Or Path.GetExtension(fi.Name).ToLower = ".ico" _
               Or Path.GetExtension(fi.Name).ToUpper = ".PNG" Then
                ' Sub-item 0 is the name without extension and sub-item 1 the extension with its
                ' dot; the selection handler concatenates the two to rebuild the file name.
                lvi = New ListViewItem(Path.GetFileNameWithoutExtension(fi.Name))
                lvi.ImageIndex = 3
                lvi.SubItems.Add(fi.Extension)
                lvi.SubItems.Add(fi.Length.ToString("N0"))
                ListView1.Items.Add(lvi)
            End If
        Next

    End Sub
    ' "sender" is the control sending this event.
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Dim li As ListViewItem
        Dim filename As String
        ' The event also fires when items are deselected, with an empty collection, leaving the
        ' picture as it was. With several items selected, the last one loaded stays shown.
        For Each li In ListView1.SelectedItems
            Try
                filename = li.SubItems(0).Text & li.SubItems(1).Text
                ' The picture is read from a copy in memory, so its file stays unlocked, and the
                ' picture it replaces is disposed. If the file cannot be loaded, the previous
                ' picture and its path stay shown.
                Dim oldImage As Image = pbResize.Image
                pbResize.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(Path.Combine(Me.strDirectory, filename))))
                tsPath.Text = Path.Combine(Me.strDirectory, filename)
                If oldImage IsNot Nothing Then oldImage.Dispose()
                ' redopic runs before the size text so the box is re-fitted to the new picture's
                ' ratio.
                redopic()
                tssSize.Text = "Size = " & pbResize.Image.Width.ToString & " x " & pbResize.Image.Height.ToString
                ' Position is one-based, so the third of ten items shows "3 / 10".
                Label3.Text = (li.Index + 1).ToString & " / " & ListView1.Items.Count.ToString
                ListView1.Tag = li.SubItems(0).Text

            Catch
                ' Do Nothing
            End Try
        Next li
    End Sub

    ''' <summary>
    ''' Fits pbResize inside plShow at the image's aspect ratio and centres it. Example: a 1600x900
    ''' image in an 800x600 panel gives width 800, height 450 and top 75. If there is no image, the
    ''' exception is swallowed after Visible was set to False, so the box stays hidden.
    ''' </summary>
    Public Sub redopic()
        Try
            pbResize.Visible = False

            ' get the image's width and height
            Dim imgWidth As Integer = pbResize.Image.Width
            Dim imgHeight As Integer = pbResize.Image.Height

            ' va holds the ratio of the image
            Dim va As Double = imgWidth / imgHeight

            ' get panel's width and height
            Dim shWidth As Integer = plShow.Width
            Dim shHeight As Integer = plShow.Height

            ' A landscape or square image is first fitted to the panel's width, and a portrait one
            ' to its height.
            If imgWidth >= imgHeight Then
                pbResize.Width = shWidth ' assign the full-width of the panel to the width of the image
                pbResize.Height = pbResize.Width / va ' set the height of the image in relation to the va value
                ' A wide image in a narrower-ratio panel can overflow in height; it is then fitted
                ' to the height instead, e.g. 1000x900 in 800x600 ends at 666x600.
                If pbResize.Height > shHeight Then ' if the image's height is bigger than the height of the panel
                    pbResize.Height = shHeight ' set the height of the image to the panel height
                    pbResize.Width = pbResize.Height * va ' change the width of the image to adapt to the height of the image
                End If
            Else
                pbResize.Height = shHeight
                pbResize.Width = pbResize.Height * va
                ' A portrait image of 600x1200 in an 800x600 panel gets height 600 and width 300,
                ' so this branch is not taken and the left edge becomes 250.
                If pbResize.Width > shWidth Then
                    pbResize.Width = shWidth
                    pbResize.Height = pbResize.Width / va
                End If
            End If

            ' set the size mode to "Stretch"
            pbResize.SizeMode = PictureBoxSizeMode.StretchImage

            ' determine the left and the top of the image
            pbResize.Left = (shWidth - pbResize.Width) / 2
            pbResize.Top = (shHeight - pbResize.Height) / 2
            pbResize.Visible = True
        Catch
        End Try
    End Sub

    Private Sub btnCrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrop.Click
        'crop section start here
        Dim croprectangle As Rectangle
        Dim bitmpCrop As Drawing.Bitmap
        Dim graphcCrop As Drawing.Graphics
        Try
            ' A width below 1 means no drag since the last press. A drag that is purely horizontal
            ' leaves height 0, and the Bitmap constructor then throws, which the Catch below
            ' reports.
            If cropWidth < 1 Then
                MessageBox.Show("Please first select portion of the image to crop.", _
                                " No cropping Cordinates!", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                Exit Sub
            End If
            croprectangle = New Rectangle(cropX, cropY, cropWidth, cropHeight)
            ' The picture is first scaled to the box size, because the crop rectangle is in box
            ' pixels. A 1600x900 image shown at 800x450 with a 100x100 selection yields a 100x100
            ' result covering 200x200 source pixels.
            bitmpCrop = New Bitmap(pbResize.Image, pbResize.Width, pbResize.Height)
            cropBitmap = New Bitmap(cropWidth, cropHeight)
            graphcCrop = Graphics.FromImage(cropBitmap)
            ' The source rectangle is copied to the top-left of the new bitmap, which is exactly
            ' the selection's size.
            graphcCrop.DrawImage(bitmpCrop, 0, 0, croprectangle, GraphicsUnit.Pixel)
            graphcCrop.Dispose()
            bitmpCrop.Dispose()

            'display cropped image in new form
            frmCrop.pbCrop.Image = cropBitmap
            frmCrop.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub pbResize_MouseDown(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbResize.MouseDown

        Try
            If e.Button = MouseButtons.Left Then
                ' A new press starts an empty rectangle, so a click without dragging leaves
                ' nothing to crop.
                cropX = e.X
                cropY = e.Y
                cropWidth = 0
                cropHeight = 0
                oCropX = e.X
                oCropY = e.Y
                cropPen = New Pen(cropPenColor, cropPenSize)
                cropPen.DashStyle = cropDashStyle
            End If
            ' Refresh repaints the box, erasing any rectangle drawn earlier with CreateGraphics.
            pbResize.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub pbResize_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbResize.MouseEnter
        Me.Cursor = Cursors.Cross
    End Sub
    Private Sub pbResize_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbResize.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub pbResize_MouseMove(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbResize.MouseMove
        Try
            'If no image then skip everything
            If pbResize.Image Is Nothing Then
                Exit Sub
            End If

            If e.Button = MouseButtons.Left Then
                ' The box is redrawn only when the pointer has changed the selection size.
                If e.X - cropX <> cropWidth Or e.Y - cropY <> cropHeight Then
                    pbResize.Refresh()

                    'draw right and down movement, no change for oX, oY
                    If e.Y > oCropY Then
                        cropHeight = e.Y - cropY
                    Else
                        cropHeight = oCropY - e.Y
                        cropY = e.Y
                    End If

                    If e.X > oCropX Then
                        cropWidth = e.X - cropX
                    Else
                        cropWidth = oCropX - e.X
                        cropX = e.X
                    End If

                    ' Drawing through CreateGraphics is not kept by the control, so the next
                    ' Refresh or repaint removes it.
                    Using g As Graphics = pbResize.CreateGraphics
                        g.DrawRectangle(cropPen, cropX, cropY, cropWidth, cropHeight)
                    End Using

                    tssCropsize.Visible = True
                    tssCropsize.Text = "Size = " & cropWidth & " x " & cropHeight
                End If
            End If
            GC.Collect()
        Catch ex As Exception
            If Err.Number = 5 Then
                Exit Sub
            End If
            MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub pbResize_MouseUp(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbResize.MouseUp

        Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub pbxMirror_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The image the box holds is flipped directly. A horizontal flip keeps width and height,
        ' so redopic leaves the size unchanged.
        pbResize.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
        redopic()
        ' Refresh forces a repaint because the pixels changed inside the image the box already
        ' holds, while redopic only moves and resizes the box.
        pbResize.Refresh()
    End Sub

    Private Sub pbxRight_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' RotateFlip turns a copy of the shown image in place. A 90 degree turn swaps width and
        ' height, so redopic has to re-fit and re-center it.
        pbResize.Image = pbResize.Image.Clone
        pbResize.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
        redopic()

        pbResize.Refresh()
    End Sub

    Private Sub pbxRotLeft_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Rotate270 turns the picture a quarter turn counterclockwise, and it uses the same
        ' clone-then-rotate steps as the right turn.
        pbResize.Image = pbResize.Image.Clone
        pbResize.Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
        redopic()

        pbResize.Refresh()
    End Sub

    Private Sub pbxMirror_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Unlike pbxMirror_Click, this flips a clone, and the clone replaces the image the box
        ' held before.
        pbResize.Image = pbResize.Image.Clone
        pbResize.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
        redopic()

        pbResize.Refresh()
    End Sub
End Class
