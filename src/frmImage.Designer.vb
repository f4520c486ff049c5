<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ssinfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tsPath As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssSize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chExt As System.Windows.Forms.ColumnHeader
    Friend WithEvents pbResize As System.Windows.Forms.PictureBox
    Friend WithEvents plShow As System.Windows.Forms.Panel
    Friend WithEvents btnCrop As System.Windows.Forms.Button
    Friend WithEvents tsFound As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tssCropsize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim pbxMirror As System.Windows.Forms.Button
        Dim pbxRotLeft As System.Windows.Forms.Button
        Dim pbxRight As System.Windows.Forms.Button
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImage))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.chExt = New System.Windows.Forms.ColumnHeader
        Me.ssinfo = New System.Windows.Forms.StatusStrip
        Me.tsFound = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsPath = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssSize = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssCropsize = New System.Windows.Forms.ToolStripStatusLabel
        Me.pbResize = New System.Windows.Forms.PictureBox
        Me.plShow = New System.Windows.Forms.Panel
        Me.btnCrop = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        pbxMirror = New System.Windows.Forms.Button
        pbxRotLeft = New System.Windows.Forms.Button
        pbxRight = New System.Windows.Forms.Button
        Me.ssinfo.SuspendLayout()
        CType(Me.pbResize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.plShow.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbxMirror
        '
        pbxMirror.Location = New System.Drawing.Point(185, 504)
        pbxMirror.Name = "pbxMirror"
        pbxMirror.Size = New System.Drawing.Size(48, 30)
        pbxMirror.TabIndex = 14
        pbxMirror.Text = "Flip"
        Me.ToolTip1.SetToolTip(pbxMirror, "Mirror\Flip Image")
        pbxMirror.UseVisualStyleBackColor = True
        AddHandler pbxMirror.Click, AddressOf Me.pbxMirror_Click_1
        '
        'pbxRotLeft
        '
        pbxRotLeft.Location = New System.Drawing.Point(14, 504)
        pbxRotLeft.Name = "pbxRotLeft"
        pbxRotLeft.Size = New System.Drawing.Size(48, 30)
        pbxRotLeft.TabIndex = 14
        pbxRotLeft.Text = "Left"
        Me.ToolTip1.SetToolTip(pbxRotLeft, "Rotate Left")
        pbxRotLeft.UseVisualStyleBackColor = True
        AddHandler pbxRotLeft.Click, AddressOf Me.pbxRotLeft_Click_1
        '
        'pbxRight
        '
        pbxRight.Location = New System.Drawing.Point(130, 504)
        pbxRight.Name = "pbxRight"
        pbxRight.Size = New System.Drawing.Size(48, 30)
        pbxRight.TabIndex = 14
        pbxRight.Text = "Right"
        Me.ToolTip1.SetToolTip(pbxRight, "Rotate Right")
        pbxRight.UseVisualStyleBackColor = True
        AddHandler pbxRight.Click, AddressOf Me.pbxRight_Click_1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "harddrive.ico")
        Me.ImageList1.Images.SetKeyName(1, "ClosedFolder.ico")
        Me.ImageList1.Images.SetKeyName(2, "openfolder.ico")
        Me.ImageList1.Images.SetKeyName(3, "img.ico")
        '
        'TreeView1
        '
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(14, 38)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(219, 171)
        Me.TreeView1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.TreeView1, "Select Drive\Folder")
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chExt})
        Me.ListView1.GridLines = True
        Me.ListView1.LabelWrap = False
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(14, 216)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(219, 277)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Text = "Name"
        Me.chName.Width = 120
        '
        'chExt
        '
        Me.chExt.Text = "Ext"
        '
        'ssinfo
        '
        Me.ssinfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsFound, Me.tsPath, Me.tssSize, Me.tssCropsize})
        Me.ssinfo.Location = New System.Drawing.Point(0, 557)
        Me.ssinfo.Name = "ssinfo"
        Me.ssinfo.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ssinfo.Size = New System.Drawing.Size(913, 29)
        Me.ssinfo.TabIndex = 3
        Me.ssinfo.Text = "StatusStrip1"
        '
        'tsFound
        '
        Me.tsFound.Name = "tsFound"
        Me.tsFound.Size = New System.Drawing.Size(62, 20)
        Me.tsFound.Text = "0 Found"
        Me.tsFound.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsFound.Visible = False
        '
        'tsPath
        '
        Me.tsPath.AutoSize = False
        Me.tsPath.Name = "tsPath"
        Me.tsPath.Padding = New System.Windows.Forms.Padding(250, 0, 0, 0)
        Me.tsPath.Size = New System.Drawing.Size(336, 24)
        Me.tsPath.Text = "C:\"
        Me.tsPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tssSize
        '
        Me.tssSize.AutoSize = False
        Me.tssSize.Name = "tssSize"
        Me.tssSize.Padding = New System.Windows.Forms.Padding(100, 0, 0, 0)
        Me.tssSize.Size = New System.Drawing.Size(126, 24)
        Me.tssSize.Text = "Size"
        Me.tssSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tssCropsize
        '
        Me.tssCropsize.Name = "tssCropsize"
        Me.tssCropsize.Size = New System.Drawing.Size(72, 20)
        Me.tssCropsize.Text = "Crop Size"
        Me.tssCropsize.Visible = False
        '
        'pbResize
        '
        Me.pbResize.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbResize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbResize.Location = New System.Drawing.Point(16, 16)
        Me.pbResize.Name = "pbResize"
        Me.pbResize.Size = New System.Drawing.Size(204, 113)
        Me.pbResize.TabIndex = 4
        Me.pbResize.TabStop = False
        Me.pbResize.Visible = False
        '
        'plShow
        '
        Me.plShow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.plShow.AutoSize = True
        Me.plShow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.plShow.Controls.Add(Me.pbResize)
        Me.plShow.Location = New System.Drawing.Point(240, 38)
        Me.plShow.Name = "plShow"
        Me.plShow.Size = New System.Drawing.Size(658, 496)
        Me.plShow.TabIndex = 5
        '
        'btnCrop
        '
        Me.btnCrop.Location = New System.Drawing.Point(184, 538)
        Me.btnCrop.Name = "btnCrop"
        Me.btnCrop.Size = New System.Drawing.Size(48, 30)
        Me.btnCrop.TabIndex = 5
        Me.btnCrop.Text = "Crop "
        Me.btnCrop.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(18, 541)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(158, 26)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Prisanix Software"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label2, "Email : support@mail.example")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(67, 504)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 30)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "<Rotate>"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(240, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 21)
        Me.Label3.TabIndex = 16
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(218, 19)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Select Drive\Folder"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(512, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(322, 23)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Label5"
        '
        'frmImage
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(913, 586)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(pbxRight)
        Me.Controls.Add(pbxRotLeft)
        Me.Controls.Add(pbxMirror)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCrop)
        Me.Controls.Add(Me.plShow)
        Me.Controls.Add(Me.ssinfo)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.TreeView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImage"
        Me.Text = "BelvoLio"
        Me.ssinfo.ResumeLayout(False)
        Me.ssinfo.PerformLayout()
        CType(Me.pbResize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.plShow.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
