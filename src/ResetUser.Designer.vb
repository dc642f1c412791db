<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResetUser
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
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.txtDatabaseLocation = New System.Windows.Forms.TextBox()
        Me.btnResetUserTable = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.rtbInstruction = New System.Windows.Forms.RichTextBox()
        Me.txtMessage = New System.Windows.Forms.RichTextBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(647, 55)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(100, 37)
        Me.btnBrowse.TabIndex = 9
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Location = New System.Drawing.Point(44, 34)
        Me.lbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(127, 17)
        Me.lbl1.TabIndex = 8
        Me.lbl1.Text = "Database Location"
        '
        'txtDatabaseLocation
        '
        Me.txtDatabaseLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDatabaseLocation.Location = New System.Drawing.Point(48, 63)
        Me.txtDatabaseLocation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDatabaseLocation.Name = "txtDatabaseLocation"
        Me.txtDatabaseLocation.Size = New System.Drawing.Size(589, 22)
        Me.txtDatabaseLocation.TabIndex = 7
        Me.txtDatabaseLocation.Text = "c:\RegPlus\AbstractPlus\MDBS\AbsPlus.mdb"
        '
        'btnResetUserTable
        '
        Me.btnResetUserTable.Location = New System.Drawing.Point(77, 28)
        Me.btnResetUserTable.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnResetUserTable.Name = "btnResetUserTable"
        Me.btnResetUserTable.Size = New System.Drawing.Size(133, 37)
        Me.btnResetUserTable.TabIndex = 6
        Me.btnResetUserTable.Text = "Reset All Users"
        Me.btnResetUserTable.UseVisualStyleBackColor = True
        Me.btnResetUserTable.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Location = New System.Drawing.Point(45, 133)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(283, 89)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "For Abstract Plus 3.3"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(20, 28)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(133, 37)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Reset All User"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnResetUserTable)
        Me.GroupBox3.Location = New System.Drawing.Point(464, 133)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(283, 89)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Abstract Plus 3.2 or older"
        Me.GroupBox3.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(669, 575)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 37)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'rtbInstruction
        '
        Me.rtbInstruction.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rtbInstruction.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbInstruction.Location = New System.Drawing.Point(48, 415)
        Me.rtbInstruction.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rtbInstruction.Name = "rtbInstruction"
        Me.rtbInstruction.ReadOnly = True
        Me.rtbInstruction.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbInstruction.Size = New System.Drawing.Size(699, 139)
        Me.rtbInstruction.TabIndex = 15
        Me.rtbInstruction.Text = ""
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMessage.Location = New System.Drawing.Point(45, 242)
        Me.txtMessage.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(701, 134)
        Me.txtMessage.TabIndex = 17
        Me.txtMessage.Text = ""
        '
        'ResetUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 626)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.rtbInstruction)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtDatabaseLocation)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ResetUser"
        Me.Text = "Reset Users"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents txtDatabaseLocation As System.Windows.Forms.TextBox
    Friend WithEvents btnResetUserTable As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents rtbInstruction As System.Windows.Forms.RichTextBox
    Friend WithEvents txtMessage As System.Windows.Forms.RichTextBox
End Class
