<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1Book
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Search = New System.Windows.Forms.TabPage()
        Me.TextBox_Search = New System.Windows.Forms.TextBox()
        Me.Button_Search = New System.Windows.Forms.Button()
        Me.ListBox_Search = New System.Windows.Forms.ListBox()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.RadioButton16 = New System.Windows.Forms.RadioButton()
        Me.RadioButton18 = New System.Windows.Forms.RadioButton()
        Me.TabPage_Browse = New System.Windows.Forms.TabPage()
        Me.Tree_Bible = New System.Windows.Forms.TreeView()
        Me.Tree_BofM = New System.Windows.Forms.TreeView()
        Me.Panel_BrowseResults = New System.Windows.Forms.Panel()
        Me.Label_Book = New System.Windows.Forms.Label()
        Me.Label_Chapter = New System.Windows.Forms.Label()
        Me.Label_PreviousChapter = New System.Windows.Forms.Label()
        Me.Label_NextChapter = New System.Windows.Forms.Label()
        Me.Button_Back_Search = New System.Windows.Forms.Button()
        Me.RichTextBoxEx_BrowseResults = New RichTextBoxLinks.RichTextBoxEx()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Search.SuspendLayout()
        Me.TabPage_Browse.SuspendLayout()
        Me.Panel_BrowseResults.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage_Search)
        Me.TabControl1.Controls.Add(Me.TabPage_Browse)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(320, 656)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage_Search
        '
        Me.TabPage_Search.Controls.Add(Me.TextBox_Search)
        Me.TabPage_Search.Controls.Add(Me.Button_Search)
        Me.TabPage_Search.Controls.Add(Me.ListBox_Search)
        Me.TabPage_Search.Controls.Add(Me.RadioButton12)
        Me.TabPage_Search.Controls.Add(Me.RadioButton14)
        Me.TabPage_Search.Controls.Add(Me.RadioButton16)
        Me.TabPage_Search.Controls.Add(Me.RadioButton18)
        Me.TabPage_Search.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Search.Name = "TabPage_Search"
        Me.TabPage_Search.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Search.Size = New System.Drawing.Size(312, 630)
        Me.TabPage_Search.TabIndex = 0
        Me.TabPage_Search.Text = "Search"
        Me.TabPage_Search.UseVisualStyleBackColor = True
        '
        'TextBox_Search
        '
        Me.TextBox_Search.Location = New System.Drawing.Point(12, 16)
        Me.TextBox_Search.Name = "TextBox_Search"
        Me.TextBox_Search.Size = New System.Drawing.Size(206, 20)
        Me.TextBox_Search.TabIndex = 0
        '
        'Button_Search
        '
        Me.Button_Search.Location = New System.Drawing.Point(224, 14)
        Me.Button_Search.Name = "Button_Search"
        Me.Button_Search.Size = New System.Drawing.Size(75, 24)
        Me.Button_Search.TabIndex = 1
        Me.Button_Search.Text = "Search"
        Me.Button_Search.UseVisualStyleBackColor = True
        '
        'ListBox_Search
        '
        Me.ListBox_Search.FormattingEnabled = True
        Me.ListBox_Search.Items.AddRange(New Object() {"Bible and Book of Mormon", "Bible", "Book of Mormon"})
        Me.ListBox_Search.Location = New System.Drawing.Point(12, 48)
        Me.ListBox_Search.Name = "ListBox_Search"
        Me.ListBox_Search.Size = New System.Drawing.Size(287, 56)
        Me.ListBox_Search.TabIndex = 2
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(12, 116)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton12.TabIndex = 3
        Me.RadioButton12.Text = "12"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Location = New System.Drawing.Point(72, 116)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton14.TabIndex = 4
        Me.RadioButton14.Text = "14"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'RadioButton16
        '
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.Location = New System.Drawing.Point(132, 116)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton16.TabIndex = 5
        Me.RadioButton16.Text = "16"
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'RadioButton18
        '
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.Location = New System.Drawing.Point(192, 116)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton18.TabIndex = 6
        Me.RadioButton18.Text = "18"
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'TabPage_Browse
        '
        Me.TabPage_Browse.Controls.Add(Me.Tree_Bible)
        Me.TabPage_Browse.Controls.Add(Me.Tree_BofM)
        Me.TabPage_Browse.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Browse.Name = "TabPage_Browse"
        Me.TabPage_Browse.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Browse.Size = New System.Drawing.Size(312, 630)
        Me.TabPage_Browse.TabIndex = 1
        Me.TabPage_Browse.Text = "Browse"
        Me.TabPage_Browse.UseVisualStyleBackColor = True
        '
        'Tree_Bible
        '
        Me.Tree_Bible.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tree_Bible.Location = New System.Drawing.Point(6, 6)
        Me.Tree_Bible.Name = "Tree_Bible"
        Me.Tree_Bible.Size = New System.Drawing.Size(147, 618)
        Me.Tree_Bible.TabIndex = 0
        '
        'Tree_BofM
        '
        Me.Tree_BofM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tree_BofM.Location = New System.Drawing.Point(159, 6)
        Me.Tree_BofM.Name = "Tree_BofM"
        Me.Tree_BofM.Size = New System.Drawing.Size(147, 618)
        Me.Tree_BofM.TabIndex = 1
        '
        'Panel_BrowseResults
        '
        Me.Panel_BrowseResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_BrowseResults.Controls.Add(Me.Label_Book)
        Me.Panel_BrowseResults.Controls.Add(Me.Label_Chapter)
        Me.Panel_BrowseResults.Controls.Add(Me.Label_PreviousChapter)
        Me.Panel_BrowseResults.Controls.Add(Me.Label_NextChapter)
        Me.Panel_BrowseResults.Controls.Add(Me.Button_Back_Search)
        Me.Panel_BrowseResults.Controls.Add(Me.RichTextBoxEx_BrowseResults)
        Me.Panel_BrowseResults.Location = New System.Drawing.Point(338, 12)
        Me.Panel_BrowseResults.Name = "Panel_BrowseResults"
        Me.Panel_BrowseResults.Size = New System.Drawing.Size(650, 656)
        Me.Panel_BrowseResults.TabIndex = 1
        '
        'Label_Book
        '
        Me.Label_Book.AutoSize = True
        Me.Label_Book.Font = New System.Drawing.Font("Trebuchet MS", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label_Book.Location = New System.Drawing.Point(3, 4)
        Me.Label_Book.Name = "Label_Book"
        Me.Label_Book.Size = New System.Drawing.Size(0, 26)
        Me.Label_Book.TabIndex = 0
        '
        'Label_Chapter
        '
        Me.Label_Chapter.AutoSize = True
        Me.Label_Chapter.Font = New System.Drawing.Font("Trebuchet MS", 12.0!)
        Me.Label_Chapter.Location = New System.Drawing.Point(4, 36)
        Me.Label_Chapter.Name = "Label_Chapter"
        Me.Label_Chapter.Size = New System.Drawing.Size(0, 22)
        Me.Label_Chapter.TabIndex = 1
        '
        'Label_PreviousChapter
        '
        Me.Label_PreviousChapter.AutoSize = True
        Me.Label_PreviousChapter.ForeColor = System.Drawing.Color.Blue
        Me.Label_PreviousChapter.Location = New System.Drawing.Point(200, 40)
        Me.Label_PreviousChapter.Name = "Label_PreviousChapter"
        Me.Label_PreviousChapter.Size = New System.Drawing.Size(0, 13)
        Me.Label_PreviousChapter.TabIndex = 2
        '
        'Label_NextChapter
        '
        Me.Label_NextChapter.AutoSize = True
        Me.Label_NextChapter.ForeColor = System.Drawing.Color.Blue
        Me.Label_NextChapter.Location = New System.Drawing.Point(320, 40)
        Me.Label_NextChapter.Name = "Label_NextChapter"
        Me.Label_NextChapter.Size = New System.Drawing.Size(0, 13)
        Me.Label_NextChapter.TabIndex = 3
        '
        'Button_Back_Search
        '
        Me.Button_Back_Search.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Back_Search.Location = New System.Drawing.Point(532, 34)
        Me.Button_Back_Search.Name = "Button_Back_Search"
        Me.Button_Back_Search.Size = New System.Drawing.Size(115, 24)
        Me.Button_Back_Search.TabIndex = 4
        Me.Button_Back_Search.Text = "Back to search"
        Me.Button_Back_Search.UseVisualStyleBackColor = True
        '
        'RichTextBoxEx_BrowseResults
        '
        Me.RichTextBoxEx_BrowseResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxEx_BrowseResults.BackColor = System.Drawing.Color.White
        Me.RichTextBoxEx_BrowseResults.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RichTextBoxEx_BrowseResults.Font = New System.Drawing.Font("Trebuchet MS", 14.0!)
        Me.RichTextBoxEx_BrowseResults.Location = New System.Drawing.Point(3, 64)
        Me.RichTextBoxEx_BrowseResults.Name = "RichTextBoxEx_BrowseResults"
        Me.RichTextBoxEx_BrowseResults.ReadOnly = True
        Me.RichTextBoxEx_BrowseResults.Size = New System.Drawing.Size(644, 589)
        Me.RichTextBoxEx_BrowseResults.TabIndex = 5
        Me.RichTextBoxEx_BrowseResults.Text = ""
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(103, 26)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'Form1Book
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel_BrowseResults)
        Me.Name = "Form1Book"
        Me.Text = "ElsaBex"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Search.ResumeLayout(False)
        Me.TabPage_Search.PerformLayout()
        Me.TabPage_Browse.ResumeLayout(False)
        Me.Panel_BrowseResults.ResumeLayout(False)
        Me.Panel_BrowseResults.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
