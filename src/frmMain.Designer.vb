<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.VsTabDrawer1 = New GrayIris.Utilities.UI.Controls.VsTabDrawer()
        Me.scEditor = New System.Windows.Forms.SplitContainer()
        Me.tcEditor = New GrayIris.Utilities.UI.Controls.YaTabControl()
        Me.menuTabManagement = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuTabClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuTabCloseAllButThis = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuTabCloseAllLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCloseAllRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.tcLog = New GrayIris.Utilities.UI.Controls.YaTabControl()
        Me.tbError = New GrayIris.Utilities.UI.Controls.YaTabPage()
        Me.dgvError = New System.Windows.Forms.DataGridView()
        Me.Column5 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.menuErrorList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuErrorCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuErrorCopyFull = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuErrorGoogle = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbRaw = New GrayIris.Utilities.UI.Controls.YaTabPage()
        Me.txtRaw = New System.Windows.Forms.TextBox()
        Me.mainStartusBar = New System.Windows.Forms.StatusStrip()
        Me.lbStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbStatusLine = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbStatusCol = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuNewFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuNewCPPFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuNewCFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuNewHFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuOpenFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuComment = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuUncomment = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuBuild = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuBuildSub = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuBuildAndRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuLinkWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbNewCPPFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbNewCFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbNewHFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRun = New System.Windows.Forms.ToolStripButton()
        Me.tsbStop = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.scEditor.Panel1.SuspendLayout()
        Me.scEditor.Panel2.SuspendLayout()
        Me.scEditor.SuspendLayout()
        Me.menuTabManagement.SuspendLayout()
        Me.tcLog.SuspendLayout()
        Me.tbError.SuspendLayout()
        CType(Me.dgvError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menuErrorList.SuspendLayout()
        Me.tbRaw.SuspendLayout()
        Me.mainStartusBar.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'scEditor
        '
        Me.scEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scEditor.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.scEditor.Location = New System.Drawing.Point(0, 0)
        Me.scEditor.Name = "scEditor"
        Me.scEditor.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scEditor.Panel1
        '
        Me.scEditor.Panel1.Controls.Add(Me.tcEditor)
        '
        'scEditor.Panel2
        '
        Me.scEditor.Panel2.Controls.Add(Me.tcLog)
        Me.scEditor.Size = New System.Drawing.Size(772, 448)
        Me.scEditor.SplitterDistance = 312
        Me.scEditor.TabIndex = 2
        '
        'tcEditor
        '
        Me.tcEditor.ActiveColor = System.Drawing.SystemColors.Control
        Me.tcEditor.BackColor = System.Drawing.Color.White
        Me.tcEditor.BorderColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.tcEditor.ContextMenuStrip = Me.menuTabManagement
        Me.tcEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcEditor.ImageIndex = -1
        Me.tcEditor.ImageList = Nothing
        Me.tcEditor.InactiveColor = System.Drawing.SystemColors.Window
        Me.tcEditor.Location = New System.Drawing.Point(0, 0)
        Me.tcEditor.Name = "tcEditor"
        Me.tcEditor.ScrollButtonStyle = GrayIris.Utilities.UI.Controls.YaScrollButtonStyle.OnMouseOver
        Me.tcEditor.SelectedIndex = -1
        Me.tcEditor.SelectedTab = Nothing
        Me.tcEditor.Size = New System.Drawing.Size(772, 312)
        Me.tcEditor.TabDock = System.Windows.Forms.DockStyle.Top
        Me.tcEditor.TabDrawer = Me.VsTabDrawer1
        Me.tcEditor.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcEditor.TabIndex = 0
        Me.tcEditor.Text = "YaTabControl1"
        '
        'menuTabManagement
        '
        Me.menuTabManagement.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuTabClose, Me.menuTabCloseAllButThis, Me.menuTabCloseAllLeft, Me.menuCloseAllRight})
        Me.menuTabManagement.Name = "menuTabManagement"
        Me.menuTabManagement.Size = New System.Drawing.Size(167, 92)
        '
        'menuTabClose
        '
        Me.menuTabClose.Name = "menuTabClose"
        Me.menuTabClose.Size = New System.Drawing.Size(166, 22)
        Me.menuTabClose.Text = "Close"
        '
        'menuTabCloseAllButThis
        '
        Me.menuTabCloseAllButThis.Name = "menuTabCloseAllButThis"
        Me.menuTabCloseAllButThis.Size = New System.Drawing.Size(166, 22)
        Me.menuTabCloseAllButThis.Text = "Close All But This"
        '
        'menuTabCloseAllLeft
        '
        Me.menuTabCloseAllLeft.Name = "menuTabCloseAllLeft"
        Me.menuTabCloseAllLeft.Size = New System.Drawing.Size(166, 22)
        Me.menuTabCloseAllLeft.Text = "Close All Left"
        '
        'menuCloseAllRight
        '
        Me.menuCloseAllRight.Name = "menuCloseAllRight"
        Me.menuCloseAllRight.Size = New System.Drawing.Size(166, 22)
        Me.menuCloseAllRight.Text = "Close All Right"
        '
        'tcLog
        '
        Me.tcLog.ActiveColor = System.Drawing.SystemColors.Control
        Me.tcLog.BackColor = System.Drawing.Color.White
        Me.tcLog.BorderColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.tcLog.Controls.Add(Me.tbError)
        Me.tcLog.Controls.Add(Me.tbRaw)
        Me.tcLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcLog.ImageIndex = -1
        Me.tcLog.ImageList = Nothing
        Me.tcLog.InactiveColor = System.Drawing.SystemColors.Window
        Me.tcLog.Location = New System.Drawing.Point(0, 0)
        Me.tcLog.Name = "tcLog"
        Me.tcLog.ScrollButtonStyle = GrayIris.Utilities.UI.Controls.YaScrollButtonStyle.OnMouseOver
        Me.tcLog.SelectedIndex = 0
        Me.tcLog.SelectedTab = Me.tbError
        Me.tcLog.Size = New System.Drawing.Size(772, 132)
        Me.tcLog.TabDock = System.Windows.Forms.DockStyle.Top
        Me.tcLog.TabDrawer = Me.VsTabDrawer1
        Me.tcLog.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcLog.TabIndex = 0
        Me.tcLog.Text = "Raw"
        '
        'tbError
        '
        Me.tbError.Controls.Add(Me.dgvError)
        Me.tbError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbError.ImageIndex = -1
        Me.tbError.Location = New System.Drawing.Point(4, 30)
        Me.tbError.Name = "tbError"
        Me.tbError.Size = New System.Drawing.Size(764, 98)
        Me.tbError.TabIndex = 0
        Me.tbError.Text = "Errors"
        '
        'dgvError
        '
        Me.dgvError.AllowUserToAddRows = False
        Me.dgvError.AllowUserToDeleteRows = False
        Me.dgvError.AllowUserToResizeRows = False
        Me.dgvError.BackgroundColor = System.Drawing.Color.White
        Me.dgvError.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvError.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvError.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvError.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvError.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.Column1, Me.Column3, Me.Column4, Me.Column2})
        Me.dgvError.ContextMenuStrip = Me.menuErrorList
        Me.dgvError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvError.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvError.GridColor = System.Drawing.Color.Gainsboro
        Me.dgvError.Location = New System.Drawing.Point(0, 0)
        Me.dgvError.Name = "dgvError"
        Me.dgvError.RowHeadersVisible = False
        Me.dgvError.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvError.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvError.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvError.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvError.Size = New System.Drawing.Size(764, 98)
        Me.dgvError.TabIndex = 0
        '
        'Column5
        '
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column5.Width = 24
        '
        'Column1
        '
        Me.Column1.HeaderText = "Files"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 150
        '
        'Column3
        '
        Me.Column3.HeaderText = "Line"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 50
        '
        'Column4
        '
        Me.Column4.HeaderText = "Col"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 50
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "Messages"
        Me.Column2.Name = "Column2"
        '
        'menuErrorList
        '
        Me.menuErrorList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuErrorCopy, Me.menuErrorCopyFull, Me.ToolStripMenuItem11, Me.menuErrorGoogle})
        Me.menuErrorList.Name = "menuErrorList"
        Me.menuErrorList.Size = New System.Drawing.Size(183, 76)
        '
        'menuErrorCopy
        '
        Me.menuErrorCopy.Name = "menuErrorCopy"
        Me.menuErrorCopy.Size = New System.Drawing.Size(182, 22)
        Me.menuErrorCopy.Text = "Copy Short Message"
        '
        'menuErrorCopyFull
        '
        Me.menuErrorCopyFull.Name = "menuErrorCopyFull"
        Me.menuErrorCopyFull.Size = New System.Drawing.Size(182, 22)
        Me.menuErrorCopyFull.Text = "Copy Full Message"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(179, 6)
        '
        'menuErrorGoogle
        '
        Me.menuErrorGoogle.Image = My.Resources._google
        Me.menuErrorGoogle.Name = "menuErrorGoogle"
        Me.menuErrorGoogle.Size = New System.Drawing.Size(182, 22)
        Me.menuErrorGoogle.Text = "Google"
        '
        'tbRaw
        '
        Me.tbRaw.Controls.Add(Me.txtRaw)
        Me.tbRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbRaw.ImageIndex = -1
        Me.tbRaw.Location = New System.Drawing.Point(4, 30)
        Me.tbRaw.Name = "tbRaw"
        Me.tbRaw.Size = New System.Drawing.Size(764, 98)
        Me.tbRaw.TabIndex = 1
        Me.tbRaw.Text = "Raw"
        '
        'txtRaw
        '
        Me.txtRaw.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRaw.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRaw.Location = New System.Drawing.Point(0, 0)
        Me.txtRaw.Margin = New System.Windows.Forms.Padding(10)
        Me.txtRaw.Multiline = True
        Me.txtRaw.Name = "txtRaw"
        Me.txtRaw.Size = New System.Drawing.Size(764, 98)
        Me.txtRaw.TabIndex = 0
        '
        'mainStartusBar
        '
        Me.mainStartusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbStatus, Me.lbStatusLine, Me.lbStatusCol})
        Me.mainStartusBar.Location = New System.Drawing.Point(0, 497)
        Me.mainStartusBar.Name = "mainStartusBar"
        Me.mainStartusBar.Size = New System.Drawing.Size(772, 22)
        Me.mainStartusBar.TabIndex = 1
        Me.mainStartusBar.Text = "StatusStrip1"
        '
        'lbStatus
        '
        Me.lbStatus.Name = "lbStatus"
        Me.lbStatus.Size = New System.Drawing.Size(607, 17)
        Me.lbStatus.Spring = True
        Me.lbStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbStatusLine
        '
        Me.lbStatusLine.AutoSize = False
        Me.lbStatusLine.Name = "lbStatusLine"
        Me.lbStatusLine.Size = New System.Drawing.Size(75, 17)
        Me.lbStatusLine.Text = "Line: "
        Me.lbStatusLine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbStatusCol
        '
        Me.lbStatusCol.AutoSize = False
        Me.lbStatusCol.Name = "lbStatusCol"
        Me.lbStatusCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbStatusCol.Size = New System.Drawing.Size(75, 17)
        Me.lbStatusCol.Text = "Col: "
        Me.lbStatusCol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile, Me.menuEdit, Me.menuBuild, Me.menuLanguage})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(772, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menuFile
        '
        Me.menuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNewFile, Me.ToolStripMenuItem5, Me.menuOpenFile, Me.ToolStripMenuItem2, Me.menuSave, Me.menuSaveAs, Me.ToolStripMenuItem3, Me.menuClose, Me.ToolStripMenuItem4, Me.menuExit})
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Size = New System.Drawing.Size(37, 20)
        Me.menuFile.Text = "File"
        '
        'menuNewFile
        '
        Me.menuNewFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNewCPPFile, Me.menuNewCFile, Me.menuNewHFile})
        Me.menuNewFile.Image = CType(resources.GetObject("menuNewFile.Image"), System.Drawing.Image)
        Me.menuNewFile.Name = "menuNewFile"
        Me.menuNewFile.Size = New System.Drawing.Size(176, 22)
        Me.menuNewFile.Text = "New File"
        '
        'menuNewCPPFile
        '
        Me.menuNewCPPFile.Name = "menuNewCPPFile"
        Me.menuNewCPPFile.Size = New System.Drawing.Size(152, 22)
        Me.menuNewCPPFile.Text = "Quick .cpp file"
        '
        'menuNewCFile
        '
        Me.menuNewCFile.Name = "menuNewCFile"
        Me.menuNewCFile.Size = New System.Drawing.Size(152, 22)
        Me.menuNewCFile.Text = "Quick .c file"
        '
        'menuNewHFile
        '
        Me.menuNewHFile.Name = "menuNewHFile"
        Me.menuNewHFile.Size = New System.Drawing.Size(152, 22)
        Me.menuNewHFile.Text = "Quick .h file"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(173, 6)
        '
        'menuOpenFile
        '
        Me.menuOpenFile.Image = CType(resources.GetObject("menuOpenFile.Image"), System.Drawing.Image)
        Me.menuOpenFile.Name = "menuOpenFile"
        Me.menuOpenFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.menuOpenFile.Size = New System.Drawing.Size(176, 22)
        Me.menuOpenFile.Text = "Open File..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(173, 6)
        '
        'menuSave
        '
        Me.menuSave.Image = CType(resources.GetObject("menuSave.Image"), System.Drawing.Image)
        Me.menuSave.Name = "menuSave"
        Me.menuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.menuSave.Size = New System.Drawing.Size(176, 22)
        Me.menuSave.Text = "Save File..."
        '
        'menuSaveAs
        '
        Me.menuSaveAs.Name = "menuSaveAs"
        Me.menuSaveAs.Size = New System.Drawing.Size(176, 22)
        Me.menuSaveAs.Text = "Save File As..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(173, 6)
        '
        'menuClose
        '
        Me.menuClose.Name = "menuClose"
        Me.menuClose.Size = New System.Drawing.Size(176, 22)
        Me.menuClose.Text = "Close"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(173, 6)
        '
        'menuExit
        '
        Me.menuExit.Name = "menuExit"
        Me.menuExit.Size = New System.Drawing.Size(176, 22)
        Me.menuExit.Text = "Exit"
        '
        'menuEdit
        '
        Me.menuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuUndo, Me.menuRedo, Me.ToolStripMenuItem8, Me.menuCut, Me.menuCopy, Me.menuPaste, Me.ToolStripMenuItem10, Me.menuFind, Me.menuReplace, Me.ToolStripMenuItem9, Me.menuComment, Me.menuUncomment})
        Me.menuEdit.Name = "menuEdit"
        Me.menuEdit.Size = New System.Drawing.Size(39, 20)
        Me.menuEdit.Text = "Edit"
        '
        'menuUndo
        '
        Me.menuUndo.Name = "menuUndo"
        Me.menuUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.menuUndo.Size = New System.Drawing.Size(158, 22)
        Me.menuUndo.Text = "Undo"
        '
        'menuRedo
        '
        Me.menuRedo.Name = "menuRedo"
        Me.menuRedo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.menuRedo.Size = New System.Drawing.Size(158, 22)
        Me.menuRedo.Text = "Redo"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(155, 6)
        '
        'menuCut
        '
        Me.menuCut.Name = "menuCut"
        Me.menuCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.menuCut.Size = New System.Drawing.Size(158, 22)
        Me.menuCut.Text = "Cut"
        '
        'menuCopy
        '
        Me.menuCopy.Name = "menuCopy"
        Me.menuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.menuCopy.Size = New System.Drawing.Size(158, 22)
        Me.menuCopy.Text = "Copy"
        '
        'menuPaste
        '
        Me.menuPaste.Name = "menuPaste"
        Me.menuPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.menuPaste.Size = New System.Drawing.Size(158, 22)
        Me.menuPaste.Text = "Paste"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(155, 6)
        '
        'menuFind
        '
        Me.menuFind.Name = "menuFind"
        Me.menuFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.menuFind.Size = New System.Drawing.Size(158, 22)
        Me.menuFind.Text = "Find"
        '
        'menuReplace
        '
        Me.menuReplace.Name = "menuReplace"
        Me.menuReplace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.menuReplace.Size = New System.Drawing.Size(158, 22)
        Me.menuReplace.Text = "Replace"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(155, 6)
        '
        'menuComment
        '
        Me.menuComment.Name = "menuComment"
        Me.menuComment.Size = New System.Drawing.Size(158, 22)
        Me.menuComment.Text = "Comment"
        '
        'menuUncomment
        '
        Me.menuUncomment.Name = "menuUncomment"
        Me.menuUncomment.Size = New System.Drawing.Size(158, 22)
        Me.menuUncomment.Text = "Uncomment"
        '
        'menuBuild
        '
        Me.menuBuild.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuBuildSub, Me.menuBuildAndRun, Me.ToolStripMenuItem1, Me.menuLinkWindow})
        Me.menuBuild.Name = "menuBuild"
        Me.menuBuild.Size = New System.Drawing.Size(46, 20)
        Me.menuBuild.Text = "Build"
        '
        'menuBuildSub
        '
        Me.menuBuildSub.Name = "menuBuildSub"
        Me.menuBuildSub.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.menuBuildSub.Size = New System.Drawing.Size(208, 22)
        Me.menuBuildSub.Text = "Build"
        '
        'menuBuildAndRun
        '
        Me.menuBuildAndRun.Name = "menuBuildAndRun"
        Me.menuBuildAndRun.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.menuBuildAndRun.Size = New System.Drawing.Size(208, 22)
        Me.menuBuildAndRun.Text = "Build and Run"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(205, 6)
        '
        'menuLinkWindow
        '
        Me.menuLinkWindow.Name = "menuLinkWindow"
        Me.menuLinkWindow.Size = New System.Drawing.Size(208, 22)
        Me.menuLinkWindow.Text = "Link with Window Library"
        '
        'menuLanguage
        '
        Me.menuLanguage.Name = "menuLanguage"
        Me.menuLanguage.Size = New System.Drawing.Size(76, 20)
        Me.menuLanguage.Text = "Languages"
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.tsbSave, Me.tsbOpen, Me.ToolStripSeparator1, Me.tsbRun, Me.tsbStop})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(772, 25)
        Me.tsMain.TabIndex = 3
        Me.tsMain.Text = "tsMain"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNewCPPFile, Me.tsbNewCFile, Me.tsbNewHFile})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        '
        'tsbNewCPPFile
        '
        Me.tsbNewCPPFile.Name = "tsbNewCPPFile"
        Me.tsbNewCPPFile.Size = New System.Drawing.Size(152, 22)
        Me.tsbNewCPPFile.Text = "Quick .cpp file"
        '
        'tsbNewCFile
        '
        Me.tsbNewCFile.Name = "tsbNewCFile"
        Me.tsbNewCFile.Size = New System.Drawing.Size(152, 22)
        Me.tsbNewCFile.Text = "Quick .c file"
        '
        'tsbNewHFile
        '
        Me.tsbNewHFile.Name = "tsbNewHFile"
        Me.tsbNewHFile.Size = New System.Drawing.Size(152, 22)
        Me.tsbNewHFile.Text = "Quick .h file"
        '
        'tsbSave
        '
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(23, 22)
        Me.tsbSave.Text = "ToolStripButton2"
        '
        'tsbOpen
        '
        Me.tsbOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOpen.Image = CType(resources.GetObject("tsbOpen.Image"), System.Drawing.Image)
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(23, 22)
        Me.tsbOpen.Text = "ToolStripButton3"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbRun
        '
        Me.tsbRun.Image = CType(resources.GetObject("tsbRun.Image"), System.Drawing.Image)
        Me.tsbRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRun.Name = "tsbRun"
        Me.tsbRun.Size = New System.Drawing.Size(48, 22)
        Me.tsbRun.Text = "Run"
        '
        'tsbStop
        '
        Me.tsbStop.Enabled = False
        Me.tsbStop.Image = CType(resources.GetObject("tsbStop.Image"), System.Drawing.Image)
        Me.tsbStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStop.Name = "tsbStop"
        Me.tsbStop.Size = New System.Drawing.Size(51, 22)
        Me.tsbStop.Text = "Stop"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.scEditor)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(772, 448)
        Me.Panel1.TabIndex = 1
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 519)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.mainStartusBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "NewbieIDE"
        Me.scEditor.Panel1.ResumeLayout(False)
        Me.scEditor.Panel2.ResumeLayout(False)
        Me.scEditor.ResumeLayout(False)
        Me.menuTabManagement.ResumeLayout(False)
        Me.tcLog.ResumeLayout(False)
        Me.tbError.ResumeLayout(False)
        CType(Me.dgvError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menuErrorList.ResumeLayout(False)
        Me.tbRaw.ResumeLayout(False)
        Me.tbRaw.PerformLayout()
        Me.mainStartusBar.ResumeLayout(False)
        Me.mainStartusBar.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents VsTabDrawer1 As GrayIris.Utilities.UI.Controls.VsTabDrawer
    Friend WithEvents scEditor As System.Windows.Forms.SplitContainer
    Friend WithEvents tcEditor As GrayIris.Utilities.UI.Controls.YaTabControl
    Friend WithEvents tcLog As GrayIris.Utilities.UI.Controls.YaTabControl
    Friend WithEvents tbError As GrayIris.Utilities.UI.Controls.YaTabPage
    Friend WithEvents tbRaw As GrayIris.Utilities.UI.Controls.YaTabPage
    Friend WithEvents txtRaw As System.Windows.Forms.TextBox
    Friend WithEvents mainStartusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbRun As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents menuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuNewFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuOpenFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuUncomment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuBuild As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuBuildSub As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuBuildAndRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuLinkWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuTabManagement As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuTabClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuTabCloseAllButThis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuTabCloseAllLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuCloseAllRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuNewCPPFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuNewCFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuNewHFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbNewCPPFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbNewCFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbNewHFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbStatusLine As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbStatusCol As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvError As System.Windows.Forms.DataGridView
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents menuErrorList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuErrorCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuErrorCopyFull As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuErrorGoogle As System.Windows.Forms.ToolStripMenuItem
End Class
