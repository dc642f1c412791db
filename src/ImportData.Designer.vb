<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportData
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
    Me.btnImportFacilitiesData = New System.Windows.Forms.Button()
    Me.btnBrowse = New System.Windows.Forms.Button()
    Me.txtDatabaseLocation = New System.Windows.Forms.TextBox()
    Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.btnImportDocQuery = New System.Windows.Forms.Button()
    Me.btnClose = New System.Windows.Forms.Button()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.rbAppendData = New System.Windows.Forms.RadioButton()
    Me.rbReplaceData = New System.Windows.Forms.RadioButton()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.txtExcelFileNameWithPath = New System.Windows.Forms.TextBox()
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.SuspendLayout()
    '
    'btnImportFacilitiesData
    '
    Me.btnImportFacilitiesData.Location = New System.Drawing.Point(226, 146)
    Me.btnImportFacilitiesData.Name = "btnImportFacilitiesData"
    Me.btnImportFacilitiesData.Size = New System.Drawing.Size(165, 33)
    Me.btnImportFacilitiesData.TabIndex = 9
    Me.btnImportFacilitiesData.Text = "Import Facilities Table"
    Me.btnImportFacilitiesData.UseVisualStyleBackColor = True
    '
    'btnBrowse
    '
    Me.btnBrowse.Location = New System.Drawing.Point(407, 54)
    Me.btnBrowse.Name = "btnBrowse"
    Me.btnBrowse.Size = New System.Drawing.Size(92, 29)
    Me.btnBrowse.TabIndex = 6
    Me.btnBrowse.Text = "Browse"
    Me.btnBrowse.UseVisualStyleBackColor = True
    '
    'txtDatabaseLocation
    '
    Me.txtDatabaseLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.txtDatabaseLocation.ForeColor = System.Drawing.Color.Red
    Me.txtDatabaseLocation.Location = New System.Drawing.Point(26, 54)
    Me.txtDatabaseLocation.Multiline = True
    Me.txtDatabaseLocation.Name = "txtDatabaseLocation"
    Me.txtDatabaseLocation.Size = New System.Drawing.Size(365, 29)
    Me.txtDatabaseLocation.TabIndex = 5
    Me.txtDatabaseLocation.Text = "c:\VeldaVik\AbstractPlus\MDBS\Master.mdb"
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.btnBrowse)
    Me.GroupBox1.Controls.Add(Me.txtDatabaseLocation)
    Me.GroupBox1.ForeColor = System.Drawing.Color.Red
    Me.GroupBox1.Location = New System.Drawing.Point(28, 292)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(525, 104)
    Me.GroupBox1.TabIndex = 14
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Database location"
    '
    'btnImportDocQuery
    '
    Me.btnImportDocQuery.Location = New System.Drawing.Point(26, 146)
    Me.btnImportDocQuery.Name = "btnImportDocQuery"
    Me.btnImportDocQuery.Size = New System.Drawing.Size(165, 33)
    Me.btnImportDocQuery.TabIndex = 8
    Me.btnImportDocQuery.Text = "Import Doctor Query Data"
    Me.btnImportDocQuery.UseVisualStyleBackColor = True
    '
    'btnClose
    '
    Me.btnClose.Location = New System.Drawing.Point(478, 433)
    Me.btnClose.Name = "btnClose"
    Me.btnClose.Size = New System.Drawing.Size(75, 30)
    Me.btnClose.TabIndex = 16
    Me.btnClose.Text = "Close"
    Me.btnClose.UseVisualStyleBackColor = True
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.Button1)
    Me.GroupBox2.Controls.Add(Me.txtExcelFileNameWithPath)
    Me.GroupBox2.Controls.Add(Me.Label3)
    Me.GroupBox2.Controls.Add(Me.rbReplaceData)
    Me.GroupBox2.Controls.Add(Me.rbAppendData)
    Me.GroupBox2.Controls.Add(Me.btnImportFacilitiesData)
    Me.GroupBox2.Controls.Add(Me.btnImportDocQuery)
    Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
    Me.GroupBox2.Location = New System.Drawing.Point(28, 67)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(525, 200)
    Me.GroupBox2.TabIndex = 15
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Import from Excel file"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(25, 36)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(215, 16)
    Me.Label1.TabIndex = 17
    Me.Label1.Text = "Importing Data From Excel file"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.Red
    Me.Label2.Location = New System.Drawing.Point(23, 29)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(256, 15)
    Me.Label2.TabIndex = 7
    Me.Label2.Text = "Specify the destination Master.mdb file"
    '
    'rbAppendData
    '
    Me.rbAppendData.AutoSize = True
    Me.rbAppendData.Location = New System.Drawing.Point(29, 104)
    Me.rbAppendData.Name = "rbAppendData"
    Me.rbAppendData.Size = New System.Drawing.Size(88, 17)
    Me.rbAppendData.TabIndex = 10
    Me.rbAppendData.TabStop = True
    Me.rbAppendData.Text = "Append Data"
    Me.rbAppendData.UseVisualStyleBackColor = True
    '
    'rbReplaceData
    '
    Me.rbReplaceData.AutoSize = True
    Me.rbReplaceData.Location = New System.Drawing.Point(148, 104)
    Me.rbReplaceData.Name = "rbReplaceData"
    Me.rbReplaceData.Size = New System.Drawing.Size(91, 17)
    Me.rbReplaceData.TabIndex = 11
    Me.rbReplaceData.TabStop = True
    Me.rbReplaceData.Text = "Replace Data"
    Me.rbReplaceData.UseVisualStyleBackColor = True
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.Color.Blue
    Me.Label3.Location = New System.Drawing.Point(23, 29)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(191, 15)
    Me.Label3.TabIndex = 8
    Me.Label3.Text = "Specify the source Excel File"
    '
    'Button1
    '
    Me.Button1.Location = New System.Drawing.Point(407, 55)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(92, 29)
    Me.Button1.TabIndex = 9
    Me.Button1.Text = "Browse"
    Me.Button1.UseVisualStyleBackColor = True
    '
    'txtExcelFileNameWithPath
    '
    Me.txtExcelFileNameWithPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.txtExcelFileNameWithPath.Location = New System.Drawing.Point(26, 55)
    Me.txtExcelFileNameWithPath.Multiline = True
    Me.txtExcelFileNameWithPath.Name = "txtExcelFileNameWithPath"
    Me.txtExcelFileNameWithPath.Size = New System.Drawing.Size(365, 29)
    Me.txtExcelFileNameWithPath.TabIndex = 8
    '
    'ImportData
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(580, 490)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.btnClose)
    Me.Controls.Add(Me.GroupBox2)
    Me.MaximizeBox = False
    Me.Name = "ImportData"
    Me.Text = "Import Data"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents btnImportFacilitiesData As System.Windows.Forms.Button
  Friend WithEvents btnBrowse As System.Windows.Forms.Button
  Friend WithEvents txtDatabaseLocation As System.Windows.Forms.TextBox
  Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents btnImportDocQuery As System.Windows.Forms.Button
  Friend WithEvents btnClose As System.Windows.Forms.Button
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents rbReplaceData As System.Windows.Forms.RadioButton
  Friend WithEvents rbAppendData As System.Windows.Forms.RadioButton
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents txtExcelFileNameWithPath As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
