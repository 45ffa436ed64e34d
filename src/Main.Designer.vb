<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("后退/前进按钮", System.Windows.Forms.HorizontalAlignment.Center)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("搜索", System.Windows.Forms.HorizontalAlignment.Center)
        Dim ListViewGroup3 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("地址栏", System.Windows.Forms.HorizontalAlignment.Center)
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("边框", 0)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("禁用", 1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("默认", 2)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("鼠标悬停", 3)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("按下时", 4)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("转到", 5)
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("停止默认", 6)
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("停止鼠标悬停", 7)
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("停止按下时", 8)
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("转到/停止/刷新/下拉列表", 9)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.bChangeSelectedBitmap = New System.Windows.Forms.Button()
        Me.bRestoreOriginalBitmaps = New System.Windows.Forms.Button()
        Me.lvItems = New System.Windows.Forms.ListView()
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.pDev = New System.Windows.Forms.Panel()
        Me.lllDev = New System.Windows.Forms.LinkLabel()
        Me.llDev = New System.Windows.Forms.Label()
        Me.pbDev = New System.Windows.Forms.PictureBox()
        Me.oBitmap = New System.Windows.Forms.OpenFileDialog()
        Me.pDev.SuspendLayout()
        CType(Me.pbDev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bChangeSelectedBitmap
        '
        Me.bChangeSelectedBitmap.Location = New System.Drawing.Point(12, 304)
        Me.bChangeSelectedBitmap.Name = "bChangeSelectedBitmap"
        Me.bChangeSelectedBitmap.Size = New System.Drawing.Size(196, 25)
        Me.bChangeSelectedBitmap.TabIndex = 1
        Me.bChangeSelectedBitmap.Text = "更改选择位图"
        Me.bChangeSelectedBitmap.UseVisualStyleBackColor = True
        '
        'bRestoreOriginalBitmaps
        '
        Me.bRestoreOriginalBitmaps.Location = New System.Drawing.Point(12, 335)
        Me.bRestoreOriginalBitmaps.Name = "bRestoreOriginalBitmaps"
        Me.bRestoreOriginalBitmaps.Size = New System.Drawing.Size(196, 25)
        Me.bRestoreOriginalBitmaps.TabIndex = 2
        Me.bRestoreOriginalBitmaps.Text = "恢复选择位图"
        Me.bRestoreOriginalBitmaps.UseVisualStyleBackColor = True
        '
        'lvItems
        '
        Me.lvItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        ListViewGroup1.Header = "后退/前进按钮"
        ListViewGroup1.HeaderAlignment = System.Windows.Forms.HorizontalAlignment.Center
        ListViewGroup1.Name = "lvgBackForwardButtons"
        ListViewGroup2.Header = "搜索"
        ListViewGroup2.HeaderAlignment = System.Windows.Forms.HorizontalAlignment.Center
        ListViewGroup2.Name = "lvgSearch"
        ListViewGroup3.Header = "地址栏"
        ListViewGroup3.HeaderAlignment = System.Windows.Forms.HorizontalAlignment.Center
        ListViewGroup3.Name = "lvgAddressBar"
        Me.lvItems.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2, ListViewGroup3})
        ListViewItem1.Group = ListViewGroup1
        ListViewItem1.ToolTipText = "280"
        ListViewItem2.Group = ListViewGroup1
        ListViewItem2.ToolTipText = "579"
        ListViewItem3.Group = ListViewGroup1
        ListViewItem3.ToolTipText = "577"
        ListViewItem4.Group = ListViewGroup1
        ListViewItem4.ToolTipText = "578"
        ListViewItem5.Group = ListViewGroup1
        ListViewItem5.ToolTipText = "581"
        ListViewItem6.Group = ListViewGroup2
        ListViewItem6.ToolTipText = "34560"
        ListViewItem7.Group = ListViewGroup2
        ListViewItem7.ToolTipText = "34569"
        ListViewItem8.Group = ListViewGroup2
        ListViewItem8.ToolTipText = "34575"
        ListViewItem9.Group = ListViewGroup2
        ListViewItem9.ToolTipText = "34581"
        ListViewItem10.Group = ListViewGroup3
        ListViewItem10.ToolTipText = "288"
        Me.lvItems.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10})
        Me.lvItems.LargeImageList = Me.IL
        Me.lvItems.Location = New System.Drawing.Point(12, 12)
        Me.lvItems.MultiSelect = False
        Me.lvItems.Name = "lvItems"
        Me.lvItems.Scrollable = False
        Me.lvItems.ShowItemToolTips = True
        Me.lvItems.Size = New System.Drawing.Size(370, 286)
        Me.lvItems.SmallImageList = Me.IL
        Me.lvItems.TabIndex = 0
        Me.lvItems.TileSize = New System.Drawing.Size(1, 1)
        Me.lvItems.UseCompatibleStateImageBehavior = False
        Me.lvItems.View = System.Windows.Forms.View.SmallIcon
        '
        'IL
        '
        Me.IL.ImageStream = CType(resources.GetObject("IL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        Me.IL.Images.SetKeyName(0, "Transparent.gif")
        Me.IL.Images.SetKeyName(1, "Transparent.gif")
        Me.IL.Images.SetKeyName(2, "Transparent.gif")
        Me.IL.Images.SetKeyName(3, "Transparent.gif")
        Me.IL.Images.SetKeyName(4, "Transparent.gif")
        Me.IL.Images.SetKeyName(5, "Transparent.gif")
        Me.IL.Images.SetKeyName(6, "Transparent.gif")
        Me.IL.Images.SetKeyName(7, "Transparent.gif")
        Me.IL.Images.SetKeyName(8, "Transparent.gif")
        Me.IL.Images.SetKeyName(9, "Transparent.gif")
        Me.IL.Images.SetKeyName(10, "Transparent.gif")
        Me.IL.Images.SetKeyName(11, "Transparent.gif")
        Me.IL.Images.SetKeyName(12, "Transparent.gif")
        Me.IL.Images.SetKeyName(13, "Transparent.gif")
        Me.IL.Images.SetKeyName(14, "Transparent.gif")
        Me.IL.Images.SetKeyName(15, "Transparent.gif")
        Me.IL.Images.SetKeyName(16, "Transparent.gif")
        Me.IL.Images.SetKeyName(17, "Transparent.gif")
        Me.IL.Images.SetKeyName(18, "Transparent.gif")
        Me.IL.Images.SetKeyName(19, "Transparent.gif")
        Me.IL.Images.SetKeyName(20, "Transparent.gif")
        Me.IL.Images.SetKeyName(21, "Transparent.gif")
        Me.IL.Images.SetKeyName(22, "Transparent.gif")
        '
        'pDev
        '
        Me.pDev.Controls.Add(Me.lllDev)
        Me.pDev.Controls.Add(Me.llDev)
        Me.pDev.Controls.Add(Me.pbDev)
        Me.pDev.Location = New System.Drawing.Point(214, 304)
        Me.pDev.Name = "pDev"
        Me.pDev.Size = New System.Drawing.Size(168, 56)
        Me.pDev.TabIndex = 3
        '
        'lllDev
        '
        Me.lllDev.Location = New System.Drawing.Point(51, 29)
        Me.lllDev.Name = "lllDev"
        Me.lllDev.Size = New System.Drawing.Size(118, 20)
        Me.lllDev.TabIndex = 1
        Me.lllDev.TabStop = True
        Me.lllDev.Text = "Sam Carter"
        Me.lllDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'llDev
        '
        Me.llDev.Font = New System.Drawing.Font("Comic Sans MS", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llDev.Location = New System.Drawing.Point(51, 7)
        Me.llDev.Name = "llDev"
        Me.llDev.Size = New System.Drawing.Size(118, 20)
        Me.llDev.TabIndex = 0
        Me.llDev.Text = "小明 汉化"
        Me.llDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbDev
        '
        Me.pbDev.Image = Global.W7NBC.My.Resources.Resources.DeveloperIcon
        Me.pbDev.Location = New System.Drawing.Point(0, 3)
        Me.pbDev.Name = "pbDev"
        Me.pbDev.Size = New System.Drawing.Size(50, 50)
        Me.pbDev.TabIndex = 3
        Me.pbDev.TabStop = False
        '
        'oBitmap
        '
        Me.oBitmap.Filter = "位图|*.bmp"
        Me.oBitmap.Title = "Select the new bitmap:"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(394, 372)
        Me.Controls.Add(Me.pDev)
        Me.Controls.Add(Me.bRestoreOriginalBitmaps)
        Me.Controls.Add(Me.bChangeSelectedBitmap)
        Me.Controls.Add(Me.lvItems)
        Me.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Main"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Windows 7 导航按钮自定义"
        Me.TopMost = True
        Me.pDev.ResumeLayout(False)
        CType(Me.pbDev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bChangeSelectedBitmap As System.Windows.Forms.Button
    Friend WithEvents bRestoreOriginalBitmaps As System.Windows.Forms.Button
    Friend WithEvents lvItems As System.Windows.Forms.ListView
    Friend WithEvents IL As System.Windows.Forms.ImageList
    Friend WithEvents pDev As System.Windows.Forms.Panel
    Friend WithEvents oBitmap As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lllDev As System.Windows.Forms.LinkLabel
    Friend WithEvents llDev As System.Windows.Forms.Label
    Friend WithEvents pbDev As System.Windows.Forms.PictureBox

End Class
