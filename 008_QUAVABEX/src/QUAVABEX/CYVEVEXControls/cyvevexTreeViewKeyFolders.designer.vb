Namespace QUAVABEX.CYVEVEXControls
Partial Class cyvevexTreeViewKeyFolders
    Inherits System.Windows.Forms.TreeView

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cyvevexTreeViewKeyFolders))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "FolderClose")
        Me.ImageList1.Images.SetKeyName(1, "FolderOpen")
        Me.ImageList1.Images.SetKeyName(2, "FolderOff")
        Me.ImageList1.Images.SetKeyName(3, "FolderOn")
        Me.ImageList1.Images.SetKeyName(4, "FolderOnBlue")
        Me.ImageList1.Images.SetKeyName(5, "FolderOnRed")
        Me.ImageList1.Images.SetKeyName(6, "CheckOff")
        Me.ImageList1.Images.SetKeyName(7, "CheckOn")
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
