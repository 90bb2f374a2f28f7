<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectFile
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectFile))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItemSelect = New System.Windows.Forms.MenuItem
        Me.MenuItemMenu = New System.Windows.Forms.MenuItem
        Me.MenuItemAll = New System.Windows.Forms.MenuItem
        Me.MenuItemFilter = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItemCancel = New System.Windows.Forms.MenuItem
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItemSelect)
        Me.mainMenu1.MenuItems.Add(Me.MenuItemMenu)
        '
        'MenuItemSelect
        '
        Me.MenuItemSelect.Text = "选择"
        '
        'MenuItemMenu
        '
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemAll)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemFilter)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItem6)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemCancel)
        Me.MenuItemMenu.Text = "选项"
        '
        'MenuItemAll
        '
        Me.MenuItemAll.Text = "显示所有文件"
        '
        'MenuItemFilter
        '
        Me.MenuItemFilter.Text = "Show filtered files"
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "-"
        '
        'MenuItemCancel
        '
        Me.MenuItemCancel.Text = "取消"
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(240, 268)
        Me.TreeView1.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.Images.Clear()
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        '
        'SelectFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.TreeView1)
        Me.Menu = Me.mainMenu1
        Me.Name = "SelectFile"
        Me.Text = "Select File"
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents MenuItemSelect As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItemAll As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFilter As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCancel As System.Windows.Forms.MenuItem
End Class
