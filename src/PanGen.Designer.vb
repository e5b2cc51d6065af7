<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanGen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PanGen))
        Me.ContentBox = New System.Windows.Forms.RichTextBox()
        Me.GenButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.BoldBtn = New System.Windows.Forms.Button()
        Me.ItalBtn = New System.Windows.Forms.Button()
        Me.UnformatBtn = New System.Windows.Forms.Button()
        Me.EditTools = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.linklbl = New System.Windows.Forms.Label()
        Me.CSPlbl = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintBtn = New System.Windows.Forms.Button()
        Me.EditTools.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContentBox
        '
        Me.ContentBox.BackColor = System.Drawing.Color.White
        Me.ContentBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ContentBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContentBox.Location = New System.Drawing.Point(165, 36)
        Me.ContentBox.Name = "ContentBox"
        Me.ContentBox.ReadOnly = True
        Me.ContentBox.Size = New System.Drawing.Size(555, 459)
        Me.ContentBox.TabIndex = 0
        Me.ContentBox.Text = ""
        '
        'GenButton
        '
        Me.GenButton.Location = New System.Drawing.Point(30, 36)
        Me.GenButton.Name = "GenButton"
        Me.GenButton.Size = New System.Drawing.Size(101, 62)
        Me.GenButton.TabIndex = 1
        Me.GenButton.Text = "Generate Pantheon"
        Me.GenButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(30, 449)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(101, 46)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save to File"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "rtf"
        Me.SaveFileDialog1.Filter = ".rtf file|*.rtf"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'EditButton
        '
        Me.EditButton.Location = New System.Drawing.Point(30, 202)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(89, 29)
        Me.EditButton.TabIndex = 3
        Me.EditButton.Text = "Edit Results"
        Me.ToolTip1.SetToolTip(Me.EditButton, "Add or delete text and formatting")
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'BoldBtn
        '
        Me.BoldBtn.Location = New System.Drawing.Point(3, 3)
        Me.BoldBtn.Name = "BoldBtn"
        Me.BoldBtn.Size = New System.Drawing.Size(84, 25)
        Me.BoldBtn.TabIndex = 4
        Me.BoldBtn.Text = "Bold Selection"
        Me.BoldBtn.UseVisualStyleBackColor = True
        '
        'ItalBtn
        '
        Me.ItalBtn.Location = New System.Drawing.Point(3, 34)
        Me.ItalBtn.Name = "ItalBtn"
        Me.ItalBtn.Size = New System.Drawing.Size(103, 24)
        Me.ItalBtn.TabIndex = 5
        Me.ItalBtn.Text = "Italicize Selection"
        Me.ItalBtn.UseVisualStyleBackColor = True
        '
        'UnformatBtn
        '
        Me.UnformatBtn.Location = New System.Drawing.Point(3, 64)
        Me.UnformatBtn.Name = "UnformatBtn"
        Me.UnformatBtn.Size = New System.Drawing.Size(108, 24)
        Me.UnformatBtn.TabIndex = 6
        Me.UnformatBtn.Text = "Unformat Selection"
        Me.UnformatBtn.UseVisualStyleBackColor = True
        '
        'EditTools
        '
        Me.EditTools.BackColor = System.Drawing.SystemColors.Control
        Me.EditTools.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EditTools.Controls.Add(Me.UnformatBtn)
        Me.EditTools.Controls.Add(Me.ItalBtn)
        Me.EditTools.Controls.Add(Me.BoldBtn)
        Me.EditTools.Location = New System.Drawing.Point(20, 237)
        Me.EditTools.Name = "EditTools"
        Me.EditTools.Size = New System.Drawing.Size(119, 94)
        Me.EditTools.TabIndex = 7
        Me.EditTools.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.linklbl)
        Me.Panel1.Controls.Add(Me.CSPlbl)
        Me.Panel1.Location = New System.Drawing.Point(168, 509)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 24)
        Me.Panel1.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(354, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "http://www.examplestudio.example/pangen.php"
        Me.ToolTip1.SetToolTip(Me.Label2, "Go to the online pantheon generator")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(262, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Online version is at"
        '
        'linklbl
        '
        Me.linklbl.AutoSize = True
        Me.linklbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linklbl.ForeColor = System.Drawing.Color.MidnightBlue
        Me.linklbl.Location = New System.Drawing.Point(123, 4)
        Me.linklbl.Name = "linklbl"
        Me.linklbl.Size = New System.Drawing.Size(131, 13)
        Me.linklbl.TabIndex = 1
        Me.linklbl.Text = "Example Studio"
        Me.ToolTip1.SetToolTip(Me.linklbl, "Go to the Example Studio website")
        '
        'CSPlbl
        '
        Me.CSPlbl.AutoSize = True
        Me.CSPlbl.Location = New System.Drawing.Point(6, 4)
        Me.CSPlbl.Name = "CSPlbl"
        Me.CSPlbl.Size = New System.Drawing.Size(117, 13)
        Me.CSPlbl.TabIndex = 0
        Me.CSPlbl.Text = "Pantheon Generator by" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'PrintBtn
        '
        Me.PrintBtn.Location = New System.Drawing.Point(30, 377)
        Me.PrintBtn.Name = "PrintBtn"
        Me.PrintBtn.Size = New System.Drawing.Size(98, 33)
        Me.PrintBtn.TabIndex = 9
        Me.PrintBtn.Text = "Print Results"
        Me.PrintBtn.UseVisualStyleBackColor = True
        '
        'PanGen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 541)
        Me.Controls.Add(Me.PrintBtn)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.EditTools)
        Me.Controls.Add(Me.EditButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.GenButton)
        Me.Controls.Add(Me.ContentBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "PanGen"
        Me.Text = "Pantheon Generator"
        Me.EditTools.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContentBox As System.Windows.Forms.RichTextBox
    Friend WithEvents GenButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents BoldBtn As System.Windows.Forms.Button
    Friend WithEvents ItalBtn As System.Windows.Forms.Button
    Friend WithEvents UnformatBtn As System.Windows.Forms.Button
    Friend WithEvents EditTools As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents linklbl As System.Windows.Forms.Label
    Friend WithEvents CSPlbl As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PrintBtn As System.Windows.Forms.Button

End Class
