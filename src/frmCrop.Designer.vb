<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCrop
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pbCrop As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pbCrop = New System.Windows.Forms.PictureBox
        CType(Me.pbCrop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbCrop
        '
        Me.pbCrop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbCrop.Location = New System.Drawing.Point(0, 0)
        Me.pbCrop.Name = "pbCrop"
        Me.pbCrop.Size = New System.Drawing.Size(400, 300)
        Me.pbCrop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbCrop.TabIndex = 0
        Me.pbCrop.TabStop = False
        '
        'frmCrop
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.pbCrop)
        Me.Name = "frmCrop"
        Me.Text = "Crop"
        CType(Me.pbCrop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
