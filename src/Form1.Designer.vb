<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportBitmapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportBitmapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DevModeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.ModifiedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Undo = New System.Windows.Forms.ToolStripMenuItem
        Me.Redo = New System.Windows.Forms.ToolStripMenuItem
        Me.Copy = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.DevEditor = New System.Windows.Forms.TextBox
        Me.TextEditor = New System.Windows.Forms.TextBox
        Me.Xcoord = New System.Windows.Forms.TextBox
        Me.Ycoord = New System.Windows.Forms.TextBox
        Me.Rotate = New System.Windows.Forms.Button
        Me.BmpCombo = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.PictureBox24 = New System.Windows.Forms.PictureBox
        Me.PictureBox25 = New System.Windows.Forms.PictureBox
        Me.PictureBox26 = New System.Windows.Forms.PictureBox
        Me.PictureBox27 = New System.Windows.Forms.PictureBox
        Me.PictureBox28 = New System.Windows.Forms.PictureBox
        Me.PictureBox29 = New System.Windows.Forms.PictureBox
        Me.PictureBox30 = New System.Windows.Forms.PictureBox
        Me.PictureBox31 = New System.Windows.Forms.PictureBox
        Me.PictureBox32 = New System.Windows.Forms.PictureBox
        Me.PictureBox33 = New System.Windows.Forms.PictureBox
        Me.PictureBox34 = New System.Windows.Forms.PictureBox
        Me.PictureBox35 = New System.Windows.Forms.PictureBox
        Me.PictureBox36 = New System.Windows.Forms.PictureBox
        Me.PictureBox37 = New System.Windows.Forms.PictureBox
        Me.PictureBox38 = New System.Windows.Forms.PictureBox
        Me.PictureBox39 = New System.Windows.Forms.PictureBox
        Me.PictureBox40 = New System.Windows.Forms.PictureBox
        Me.PictureBox41 = New System.Windows.Forms.PictureBox
        Me.PictureBox42 = New System.Windows.Forms.PictureBox
        Me.PictureBox43 = New System.Windows.Forms.PictureBox
        Me.PictureBox44 = New System.Windows.Forms.PictureBox
        Me.PictureBox45 = New System.Windows.Forms.PictureBox
        Me.PictureBox46 = New System.Windows.Forms.PictureBox
        Me.PictureBox47 = New System.Windows.Forms.PictureBox
        Me.PictureBox48 = New System.Windows.Forms.PictureBox
        Me.PictureBox49 = New System.Windows.Forms.PictureBox
        Me.PictureBox50 = New System.Windows.Forms.PictureBox
        Me.PictureBox51 = New System.Windows.Forms.PictureBox
        Me.PictureBox52 = New System.Windows.Forms.PictureBox
        Me.PictureBox53 = New System.Windows.Forms.PictureBox
        Me.PictureBox54 = New System.Windows.Forms.PictureBox
        Me.PictureBox55 = New System.Windows.Forms.PictureBox
        Me.PictureBox56 = New System.Windows.Forms.PictureBox
        Me.PictureBox57 = New System.Windows.Forms.PictureBox
        Me.PictureBox58 = New System.Windows.Forms.PictureBox
        Me.PictureBox59 = New System.Windows.Forms.PictureBox
        Me.PictureBox60 = New System.Windows.Forms.PictureBox
        Me.PictureBox61 = New System.Windows.Forms.PictureBox
        Me.PictureBox62 = New System.Windows.Forms.PictureBox
        Me.PictureBox63 = New System.Windows.Forms.PictureBox
        Me.PictureBox64 = New System.Windows.Forms.PictureBox
        Me.PictureBox65 = New System.Windows.Forms.PictureBox
        Me.PictureBox66 = New System.Windows.Forms.PictureBox
        Me.PictureBox67 = New System.Windows.Forms.PictureBox
        Me.PictureBox68 = New System.Windows.Forms.PictureBox
        Me.PictureBox69 = New System.Windows.Forms.PictureBox
        Me.PictureBox70 = New System.Windows.Forms.PictureBox
        Me.PictureBox71 = New System.Windows.Forms.PictureBox
        Me.PictureBox72 = New System.Windows.Forms.PictureBox
        Me.PictureBox73 = New System.Windows.Forms.PictureBox
        Me.PictureBox74 = New System.Windows.Forms.PictureBox
        Me.PictureBox75 = New System.Windows.Forms.PictureBox
        Me.PictureBox76 = New System.Windows.Forms.PictureBox
        Me.PictureBox77 = New System.Windows.Forms.PictureBox
        Me.PictureBox78 = New System.Windows.Forms.PictureBox
        Me.PictureBox79 = New System.Windows.Forms.PictureBox
        Me.PictureBox80 = New System.Windows.Forms.PictureBox
        Me.PictureBox81 = New System.Windows.Forms.PictureBox
        Me.PictureBox82 = New System.Windows.Forms.PictureBox
        Me.PictureBox83 = New System.Windows.Forms.PictureBox
        Me.PictureBox84 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem, Me.ModifiedToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator1, Me.ImportBitmapsToolStripMenuItem, Me.ExportBitmapsToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Text = "&New"
        Me.NewToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Text = "&Open..."
        Me.OpenToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Text = "&Save"
        Me.SaveToolStripMenuItem.Enabled = False
        Me.SaveToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Text = "Save &As..."
        Me.SaveAsToolStripMenuItem.Enabled = False
        '
        'ImportBitmapsToolStripMenuItem
        '
        Me.ImportBitmapsToolStripMenuItem.Name = "ImportBitmapsToolStripMenuItem"
        Me.ImportBitmapsToolStripMenuItem.Text = "&Import bitmaps..."
        Me.ImportBitmapsToolStripMenuItem.Enabled = False
        '
        'ExportBitmapsToolStripMenuItem
        '
        Me.ExportBitmapsToolStripMenuItem.Name = "ExportBitmapsToolStripMenuItem"
        Me.ExportBitmapsToolStripMenuItem.Text = "&Export bitmaps..."
        Me.ExportBitmapsToolStripMenuItem.Enabled = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator3, Me.SelectAllToolStripMenuItem, Me.OptionsToolStripMenuItem1})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Text = "&Undo"
        Me.UndoToolStripMenuItem.Enabled = False
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.Text = "&Redo"
        Me.RedoToolStripMenuItem.Enabled = False
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        Me.SelectAllToolStripMenuItem.Enabled = False
        '
        'OptionsToolStripMenuItem1
        '
        Me.OptionsToolStripMenuItem1.Name = "OptionsToolStripMenuItem1"
        Me.OptionsToolStripMenuItem1.Text = "&Options..."
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBarToolStripMenuItem, Me.TextEditorToolStripMenuItem, Me.DevModeToolStripMenuItem1})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Text = "&Status bar"
        Me.StatusBarToolStripMenuItem.Checked = True
        '
        'TextEditorToolStripMenuItem
        '
        Me.TextEditorToolStripMenuItem.Name = "TextEditorToolStripMenuItem"
        Me.TextEditorToolStripMenuItem.Text = "&Text editor"
        Me.TextEditorToolStripMenuItem.Checked = True
        '
        'DevModeToolStripMenuItem1
        '
        Me.DevModeToolStripMenuItem1.Name = "DevModeToolStripMenuItem1"
        Me.DevModeToolStripMenuItem1.Text = "&Dev mode"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Text = "&Options..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem18})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Text = "&About..."
        '
        'ModifiedToolStripMenuItem
        '
        Me.ModifiedToolStripMenuItem.Name = "ModifiedToolStripMenuItem"
        Me.ModifiedToolStripMenuItem.Text = "Modified"
        Me.ModifiedToolStripMenuItem.Enabled = False
        Me.ModifiedToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Undo, Me.Redo, Me.Copy, Me.SelectAll})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'Undo
        '
        Me.Undo.Name = "Undo"
        Me.Undo.Text = "Undo"
        '
        'Redo
        '
        Me.Redo.Name = "Redo"
        Me.Redo.Text = "Redo"
        '
        'Copy
        '
        Me.Copy.Name = "Copy"
        Me.Copy.Text = "Copy"
        '
        'SelectAll
        '
        Me.SelectAll.Name = "SelectAll"
        Me.SelectAll.Text = "Select All"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel6, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Visible = False
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Enabled = False
        Me.TabControl.Location = New System.Drawing.Point(0, 27)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.Size = New System.Drawing.Size(494, 510)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DevEditor)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.PictureBox3)
        Me.TabPage1.Controls.Add(Me.PictureBox4)
        Me.TabPage1.Controls.Add(Me.PictureBox5)
        Me.TabPage1.Controls.Add(Me.PictureBox6)
        Me.TabPage1.Controls.Add(Me.PictureBox7)
        Me.TabPage1.Controls.Add(Me.PictureBox8)
        Me.TabPage1.Controls.Add(Me.PictureBox9)
        Me.TabPage1.Controls.Add(Me.PictureBox10)
        Me.TabPage1.Controls.Add(Me.PictureBox11)
        Me.TabPage1.Controls.Add(Me.PictureBox12)
        Me.TabPage1.Controls.Add(Me.PictureBox13)
        Me.TabPage1.Controls.Add(Me.PictureBox14)
        Me.TabPage1.Controls.Add(Me.PictureBox15)
        Me.TabPage1.Controls.Add(Me.PictureBox16)
        Me.TabPage1.Controls.Add(Me.PictureBox17)
        Me.TabPage1.Controls.Add(Me.PictureBox18)
        Me.TabPage1.Controls.Add(Me.PictureBox19)
        Me.TabPage1.Controls.Add(Me.PictureBox20)
        Me.TabPage1.Controls.Add(Me.PictureBox21)
        Me.TabPage1.Controls.Add(Me.PictureBox22)
        Me.TabPage1.Controls.Add(Me.PictureBox23)
        Me.TabPage1.Controls.Add(Me.PictureBox24)
        Me.TabPage1.Controls.Add(Me.PictureBox25)
        Me.TabPage1.Controls.Add(Me.PictureBox26)
        Me.TabPage1.Controls.Add(Me.PictureBox27)
        Me.TabPage1.Controls.Add(Me.PictureBox28)
        Me.TabPage1.Controls.Add(Me.PictureBox29)
        Me.TabPage1.Controls.Add(Me.PictureBox30)
        Me.TabPage1.Controls.Add(Me.PictureBox31)
        Me.TabPage1.Controls.Add(Me.PictureBox32)
        Me.TabPage1.Controls.Add(Me.PictureBox33)
        Me.TabPage1.Controls.Add(Me.PictureBox34)
        Me.TabPage1.Controls.Add(Me.PictureBox35)
        Me.TabPage1.Controls.Add(Me.PictureBox36)
        Me.TabPage1.Controls.Add(Me.PictureBox37)
        Me.TabPage1.Controls.Add(Me.PictureBox38)
        Me.TabPage1.Controls.Add(Me.PictureBox39)
        Me.TabPage1.Controls.Add(Me.PictureBox40)
        Me.TabPage1.Controls.Add(Me.PictureBox41)
        Me.TabPage1.Controls.Add(Me.PictureBox42)
        Me.TabPage1.Controls.Add(Me.PictureBox43)
        Me.TabPage1.Controls.Add(Me.PictureBox44)
        Me.TabPage1.Controls.Add(Me.PictureBox45)
        Me.TabPage1.Controls.Add(Me.PictureBox46)
        Me.TabPage1.Controls.Add(Me.PictureBox47)
        Me.TabPage1.Controls.Add(Me.PictureBox48)
        Me.TabPage1.Controls.Add(Me.PictureBox49)
        Me.TabPage1.Controls.Add(Me.PictureBox50)
        Me.TabPage1.Controls.Add(Me.PictureBox51)
        Me.TabPage1.Controls.Add(Me.PictureBox52)
        Me.TabPage1.Controls.Add(Me.PictureBox53)
        Me.TabPage1.Controls.Add(Me.PictureBox54)
        Me.TabPage1.Controls.Add(Me.PictureBox55)
        Me.TabPage1.Controls.Add(Me.PictureBox56)
        Me.TabPage1.Controls.Add(Me.PictureBox57)
        Me.TabPage1.Controls.Add(Me.PictureBox58)
        Me.TabPage1.Controls.Add(Me.PictureBox59)
        Me.TabPage1.Controls.Add(Me.PictureBox60)
        Me.TabPage1.Controls.Add(Me.PictureBox61)
        Me.TabPage1.Controls.Add(Me.PictureBox62)
        Me.TabPage1.Controls.Add(Me.PictureBox63)
        Me.TabPage1.Controls.Add(Me.PictureBox64)
        Me.TabPage1.Controls.Add(Me.PictureBox65)
        Me.TabPage1.Controls.Add(Me.PictureBox66)
        Me.TabPage1.Controls.Add(Me.PictureBox67)
        Me.TabPage1.Controls.Add(Me.PictureBox68)
        Me.TabPage1.Controls.Add(Me.PictureBox69)
        Me.TabPage1.Controls.Add(Me.PictureBox70)
        Me.TabPage1.Controls.Add(Me.PictureBox71)
        Me.TabPage1.Controls.Add(Me.PictureBox72)
        Me.TabPage1.Controls.Add(Me.PictureBox73)
        Me.TabPage1.Controls.Add(Me.PictureBox74)
        Me.TabPage1.Controls.Add(Me.PictureBox75)
        Me.TabPage1.Controls.Add(Me.PictureBox76)
        Me.TabPage1.Controls.Add(Me.PictureBox77)
        Me.TabPage1.Controls.Add(Me.PictureBox78)
        Me.TabPage1.Controls.Add(Me.PictureBox79)
        Me.TabPage1.Controls.Add(Me.PictureBox80)
        Me.TabPage1.Controls.Add(Me.PictureBox81)
        Me.TabPage1.Controls.Add(Me.PictureBox82)
        Me.TabPage1.Controls.Add(Me.PictureBox83)
        Me.TabPage1.Controls.Add(Me.PictureBox84)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Preview"
        '
        'DevEditor
        '
        Me.DevEditor.Dock = System.Windows.Forms.DockStyle.Right
        Me.DevEditor.Multiline = True
        Me.DevEditor.Name = "DevEditor"
        Me.DevEditor.ReadOnly = True
        Me.DevEditor.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DevEditor.Size = New System.Drawing.Size(200, 480)
        Me.DevEditor.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox9
        '
        Me.PictureBox9.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox10
        '
        Me.PictureBox10.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox11
        '
        Me.PictureBox11.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox12
        '
        Me.PictureBox12.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox13
        '
        Me.PictureBox13.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox14
        '
        Me.PictureBox14.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox15
        '
        Me.PictureBox15.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox16
        '
        Me.PictureBox16.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox17
        '
        Me.PictureBox17.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox18
        '
        Me.PictureBox18.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(320, 240)
        '
        'PictureBox19
        '
        Me.PictureBox19.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(240, 320)
        '
        'PictureBox20
        '
        Me.PictureBox20.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox21
        '
        Me.PictureBox21.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox22
        '
        Me.PictureBox22.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox23
        '
        Me.PictureBox23.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox24
        '
        Me.PictureBox24.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox25
        '
        Me.PictureBox25.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox26
        '
        Me.PictureBox26.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox27
        '
        Me.PictureBox27.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox28
        '
        Me.PictureBox28.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox29
        '
        Me.PictureBox29.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox30
        '
        Me.PictureBox30.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox31
        '
        Me.PictureBox31.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox32
        '
        Me.PictureBox32.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox33
        '
        Me.PictureBox33.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox34
        '
        Me.PictureBox34.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox35
        '
        Me.PictureBox35.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox36
        '
        Me.PictureBox36.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox37
        '
        Me.PictureBox37.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox37.Name = "PictureBox37"
        Me.PictureBox37.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox38
        '
        Me.PictureBox38.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox38.Name = "PictureBox38"
        Me.PictureBox38.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox39
        '
        Me.PictureBox39.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox39.Name = "PictureBox39"
        Me.PictureBox39.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox40
        '
        Me.PictureBox40.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox40.Name = "PictureBox40"
        Me.PictureBox40.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox41
        '
        Me.PictureBox41.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox41.Name = "PictureBox41"
        Me.PictureBox41.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox42
        '
        Me.PictureBox42.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox42.Name = "PictureBox42"
        Me.PictureBox42.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox43
        '
        Me.PictureBox43.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox43.Name = "PictureBox43"
        Me.PictureBox43.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox44
        '
        Me.PictureBox44.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox44.Name = "PictureBox44"
        Me.PictureBox44.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox45
        '
        Me.PictureBox45.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox45.Name = "PictureBox45"
        Me.PictureBox45.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox46
        '
        Me.PictureBox46.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox46.Name = "PictureBox46"
        Me.PictureBox46.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox47
        '
        Me.PictureBox47.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox47.Name = "PictureBox47"
        Me.PictureBox47.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox48
        '
        Me.PictureBox48.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox48.Name = "PictureBox48"
        Me.PictureBox48.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox49
        '
        Me.PictureBox49.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox49.Name = "PictureBox49"
        Me.PictureBox49.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox50
        '
        Me.PictureBox50.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox50.Name = "PictureBox50"
        Me.PictureBox50.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox51
        '
        Me.PictureBox51.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox51.Name = "PictureBox51"
        Me.PictureBox51.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox52
        '
        Me.PictureBox52.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox52.Name = "PictureBox52"
        Me.PictureBox52.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox53
        '
        Me.PictureBox53.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox53.Name = "PictureBox53"
        Me.PictureBox53.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox54
        '
        Me.PictureBox54.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox54.Name = "PictureBox54"
        Me.PictureBox54.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox55
        '
        Me.PictureBox55.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox55.Name = "PictureBox55"
        Me.PictureBox55.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox56
        '
        Me.PictureBox56.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox56.Name = "PictureBox56"
        Me.PictureBox56.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox57
        '
        Me.PictureBox57.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox57.Name = "PictureBox57"
        Me.PictureBox57.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox58
        '
        Me.PictureBox58.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox58.Name = "PictureBox58"
        Me.PictureBox58.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox59
        '
        Me.PictureBox59.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox59.Name = "PictureBox59"
        Me.PictureBox59.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox60
        '
        Me.PictureBox60.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox60.Name = "PictureBox60"
        Me.PictureBox60.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox61
        '
        Me.PictureBox61.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox61.Name = "PictureBox61"
        Me.PictureBox61.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox62
        '
        Me.PictureBox62.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox62.Name = "PictureBox62"
        Me.PictureBox62.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox63
        '
        Me.PictureBox63.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox63.Name = "PictureBox63"
        Me.PictureBox63.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox64
        '
        Me.PictureBox64.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox64.Name = "PictureBox64"
        Me.PictureBox64.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox65
        '
        Me.PictureBox65.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox65.Name = "PictureBox65"
        Me.PictureBox65.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox66
        '
        Me.PictureBox66.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox66.Name = "PictureBox66"
        Me.PictureBox66.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox67
        '
        Me.PictureBox67.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox67.Name = "PictureBox67"
        Me.PictureBox67.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox68
        '
        Me.PictureBox68.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox68.Name = "PictureBox68"
        Me.PictureBox68.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox69
        '
        Me.PictureBox69.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox69.Name = "PictureBox69"
        Me.PictureBox69.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox70
        '
        Me.PictureBox70.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox70.Name = "PictureBox70"
        Me.PictureBox70.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox71
        '
        Me.PictureBox71.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox71.Name = "PictureBox71"
        Me.PictureBox71.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox72
        '
        Me.PictureBox72.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox72.Name = "PictureBox72"
        Me.PictureBox72.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox73
        '
        Me.PictureBox73.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox73.Name = "PictureBox73"
        Me.PictureBox73.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox74
        '
        Me.PictureBox74.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox74.Name = "PictureBox74"
        Me.PictureBox74.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox75
        '
        Me.PictureBox75.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox75.Name = "PictureBox75"
        Me.PictureBox75.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox76
        '
        Me.PictureBox76.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox76.Name = "PictureBox76"
        Me.PictureBox76.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox77
        '
        Me.PictureBox77.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox77.Name = "PictureBox77"
        Me.PictureBox77.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox78
        '
        Me.PictureBox78.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox78.Name = "PictureBox78"
        Me.PictureBox78.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox79
        '
        Me.PictureBox79.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox79.Name = "PictureBox79"
        Me.PictureBox79.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox80
        '
        Me.PictureBox80.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox80.Name = "PictureBox80"
        Me.PictureBox80.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox81
        '
        Me.PictureBox81.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox81.Name = "PictureBox81"
        Me.PictureBox81.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox82
        '
        Me.PictureBox82.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox82.Name = "PictureBox82"
        Me.PictureBox82.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox83
        '
        Me.PictureBox83.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox83.Name = "PictureBox83"
        Me.PictureBox83.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox84
        '
        Me.PictureBox84.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox84.Name = "PictureBox84"
        Me.PictureBox84.Size = New System.Drawing.Size(24, 24)
        '
        'TextEditor
        '
        Me.TextEditor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextEditor.ContextMenuStrip = Me.ContextMenuStrip1
        'Mono gives a TextBox a menu of its own, which would hide ContextMenuStrip1.
        Me.TextEditor.ContextMenu = Nothing
        Me.TextEditor.Enabled = False
        Me.TextEditor.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.TextEditor.Location = New System.Drawing.Point(496, 27)
        Me.TextEditor.Multiline = True
        Me.TextEditor.Name = "TextEditor"
        Me.TextEditor.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextEditor.Size = New System.Drawing.Size(300, 533)
        Me.TextEditor.WordWrap = False
        '
        'Xcoord
        '
        Me.Xcoord.Enabled = False
        Me.Xcoord.Name = "Xcoord"
        Me.Xcoord.Size = New System.Drawing.Size(50, 20)
        '
        'Ycoord
        '
        Me.Ycoord.Enabled = False
        Me.Ycoord.Name = "Ycoord"
        Me.Ycoord.Size = New System.Drawing.Size(50, 20)
        '
        'Rotate
        '
        Me.Rotate.Enabled = False
        Me.Rotate.Name = "Rotate"
        Me.Rotate.Size = New System.Drawing.Size(40, 23)
        Me.Rotate.Text = ChrW(&H21BA)
        '
        'BmpCombo
        '
        Me.BmpCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BmpCombo.Enabled = False
        Me.BmpCombo.Name = "BmpCombo"
        Me.BmpCombo.Size = New System.Drawing.Size(60, 21)
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.TextEditor)
        Me.Controls.Add(Me.Xcoord)
        Me.Controls.Add(Me.Ycoord)
        Me.Controls.Add(Me.Rotate)
        Me.Controls.Add(Me.BmpCombo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "TTPod Skin Editor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportBitmapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportBitmapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Redo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox33 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox34 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox35 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox36 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox37 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox38 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox39 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox40 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox41 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox42 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox43 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox44 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox45 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox46 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox47 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox48 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox49 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox50 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox51 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox52 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox53 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox54 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox55 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox56 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox57 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox58 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox59 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox60 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox61 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox62 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox63 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox64 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox65 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox66 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox67 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox68 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox69 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox70 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox71 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox72 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox73 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox74 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox75 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox76 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox77 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox78 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox79 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox80 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox81 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox82 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox83 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox84 As System.Windows.Forms.PictureBox
End Class
