<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HIDEwin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HIDEwin))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PasswordTB1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ConfirmTB1 = New System.Windows.Forms.TextBox()
        Me.WindowTitle = New System.Windows.Forms.Label()
        Me.HideTitleOpt = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideTitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomTitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CANCEL = New System.Windows.Forms.Label()
        Me.CONFIRM = New System.Windows.Forms.Label()
        Me.N1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CM1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.C2 = New System.Windows.Forms.Panel()
        Me.C1 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.HideTitleOpt.SuspendLayout()
        Me.CM1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(67, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Window Hider"
        '
        'PasswordTB1
        '
        Me.PasswordTB1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PasswordTB1.Location = New System.Drawing.Point(68, 69)
        Me.PasswordTB1.Name = "PasswordTB1"
        Me.PasswordTB1.Size = New System.Drawing.Size(169, 20)
        Me.PasswordTB1.TabIndex = 1
        Me.PasswordTB1.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Location = New System.Drawing.Point(6, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Password:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Location = New System.Drawing.Point(17, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Confirm:"
        '
        'ConfirmTB1
        '
        Me.ConfirmTB1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ConfirmTB1.Location = New System.Drawing.Point(68, 95)
        Me.ConfirmTB1.Name = "ConfirmTB1"
        Me.ConfirmTB1.Size = New System.Drawing.Size(169, 20)
        Me.ConfirmTB1.TabIndex = 2
        Me.ConfirmTB1.UseSystemPasswordChar = True
        '
        'WindowTitle
        '
        Me.WindowTitle.AutoSize = True
        Me.WindowTitle.ContextMenuStrip = Me.HideTitleOpt
        Me.WindowTitle.Location = New System.Drawing.Point(68, 33)
        Me.WindowTitle.Name = "WindowTitle"
        Me.WindowTitle.Size = New System.Drawing.Size(66, 13)
        Me.WindowTitle.TabIndex = 0
        Me.WindowTitle.Text = "WindowTitle"
        '
        'HideTitleOpt
        '
        Me.HideTitleOpt.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideTitleToolStripMenuItem, Me.CustomTitleToolStripMenuItem})
        Me.HideTitleOpt.Name = "HideTitleOpt"
        Me.HideTitleOpt.Size = New System.Drawing.Size(153, 70)
        '
        'HideTitleToolStripMenuItem
        '
        Me.HideTitleToolStripMenuItem.Name = "HideTitleToolStripMenuItem"
        Me.HideTitleToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.HideTitleToolStripMenuItem.Text = "Hide Title"
        '
        'CustomTitleToolStripMenuItem
        '
        Me.CustomTitleToolStripMenuItem.Name = "CustomTitleToolStripMenuItem"
        Me.CustomTitleToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CustomTitleToolStripMenuItem.Text = "Custom Title"
        '
        'CANCEL
        '
        Me.CANCEL.AutoSize = True
        Me.CANCEL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CANCEL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CANCEL.ForeColor = System.Drawing.Color.Blue
        Me.CANCEL.Location = New System.Drawing.Point(225, 118)
        Me.CANCEL.Name = "CANCEL"
        Me.CANCEL.Size = New System.Drawing.Size(40, 13)
        Me.CANCEL.TabIndex = 0
        Me.CANCEL.Text = "Cancel"
        '
        'CONFIRM
        '
        Me.CONFIRM.AutoSize = True
        Me.CONFIRM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CONFIRM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CONFIRM.ForeColor = System.Drawing.Color.Blue
        Me.CONFIRM.Location = New System.Drawing.Point(6, 118)
        Me.CONFIRM.Name = "CONFIRM"
        Me.CONFIRM.Size = New System.Drawing.Size(29, 13)
        Me.CONFIRM.TabIndex = 0
        Me.CONFIRM.Text = "Hide"
        Me.CONFIRM.Visible = False
        '
        'N1
        '
        Me.N1.ContextMenuStrip = Me.CM1
        Me.N1.Icon = CType(resources.GetObject("N1.Icon"), System.Drawing.Icon)
        Me.N1.Text = "Window Hider"
        Me.N1.Visible = True
        '
        'CM1
        '
        Me.CM1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideToolStripMenuItem, Me.ShowToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.CM1.Name = "CM1"
        Me.CM1.Size = New System.Drawing.Size(153, 92)
        '
        'HideToolStripMenuItem
        '
        Me.HideToolStripMenuItem.Name = "HideToolStripMenuItem"
        Me.HideToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.HideToolStripMenuItem.Text = "Hide"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ShowToolStripMenuItem.Text = "Show"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(255, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(10, 10)
        Me.Button1.TabIndex = 0
        Me.Button1.TabStop = False
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(90, 117)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(89, 17)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "No Password"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'C2
        '
        Me.C2.BackgroundImage = CType(resources.GetObject("C2.BackgroundImage"), System.Drawing.Image)
        Me.C2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.C2.Location = New System.Drawing.Point(243, 95)
        Me.C2.Name = "C2"
        Me.C2.Size = New System.Drawing.Size(22, 20)
        Me.C2.TabIndex = 0
        '
        'C1
        '
        Me.C1.BackgroundImage = CType(resources.GetObject("C1.BackgroundImage"), System.Drawing.Image)
        Me.C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.C1.Location = New System.Drawing.Point(243, 69)
        Me.C1.Name = "C1"
        Me.C1.Size = New System.Drawing.Size(22, 20)
        Me.C1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(61, 57)
        Me.Panel1.TabIndex = 0
        '
        'HIDEwin
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(267, 136)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CONFIRM)
        Me.Controls.Add(Me.CANCEL)
        Me.Controls.Add(Me.WindowTitle)
        Me.Controls.Add(Me.C2)
        Me.Controls.Add(Me.C1)
        Me.Controls.Add(Me.ConfirmTB1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PasswordTB1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "HIDEwin"
        Me.Text = "HIDE"
        Me.TopMost = True
        Me.HideTitleOpt.ResumeLayout(False)
        Me.CM1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PasswordTB1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ConfirmTB1 As System.Windows.Forms.TextBox
    Friend WithEvents C1 As System.Windows.Forms.Panel
    Friend WithEvents C2 As System.Windows.Forms.Panel
    Friend WithEvents WindowTitle As System.Windows.Forms.Label
    Friend WithEvents CANCEL As System.Windows.Forms.Label
    Friend WithEvents CONFIRM As System.Windows.Forms.Label
    Friend WithEvents N1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CM1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideTitleOpt As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HideTitleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomTitleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
