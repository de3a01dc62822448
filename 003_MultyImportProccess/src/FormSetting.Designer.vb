<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSetting))
        Me.CheckBoxFileConverter = New System.Windows.Forms.CheckBox()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.colfile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIgnoreResetLine = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CheckBoxContinueAfterError = New System.Windows.Forms.CheckBox()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.Buttonstatus = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonRun = New System.Windows.Forms.Button()
        Me.CheckBoxMustMultiImportOnLoad = New System.Windows.Forms.CheckBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckBoxFileConverter
        '
        Me.CheckBoxFileConverter.AutoSize = True
        Me.CheckBoxFileConverter.Location = New System.Drawing.Point(12, 304)
        Me.CheckBoxFileConverter.Name = "CheckBoxFileConverter"
        Me.CheckBoxFileConverter.Size = New System.Drawing.Size(187, 18)
        Me.CheckBoxFileConverter.TabIndex = 0
        Me.CheckBoxFileConverter.Text = "הפעל ממיר קבצים לפני פעולת היבוא"
        Me.CheckBoxFileConverter.UseVisualStyleBackColor = True
        '
        'ButtonExit
        '
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ButtonExit.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonExit.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ButtonExit.Image = CType(resources.GetObject("ButtonExit.Image"), System.Drawing.Image)
        Me.ButtonExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonExit.Location = New System.Drawing.Point(626, 340)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(105, 34)
        Me.ButtonExit.TabIndex = 1
        Me.ButtonExit.Text = "יציאה"
        Me.ButtonExit.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colfile, Me.colIgnoreResetLine})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 53)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(715, 235)
        Me.DataGridView1.TabIndex = 2
        '
        'colfile
        '
        Me.colfile.HeaderText = "שם קובץ"
        Me.colfile.Name = "colfile"
        Me.colfile.Width = 630
        '
        'colIgnoreResetLine
        '
        Me.colIgnoreResetLine.HeaderText = "התעלם משורת איפוס"
        Me.colIgnoreResetLine.Name = "colIgnoreResetLine"
        Me.colIgnoreResetLine.Width = 80
        '
        'CheckBoxContinueAfterError
        '
        Me.CheckBoxContinueAfterError.AutoSize = True
        Me.CheckBoxContinueAfterError.Location = New System.Drawing.Point(237, 304)
        Me.CheckBoxContinueAfterError.Name = "CheckBoxContinueAfterError"
        Me.CheckBoxContinueAfterError.Size = New System.Drawing.Size(176, 18)
        Me.CheckBoxContinueAfterError.TabIndex = 0
        Me.CheckBoxContinueAfterError.Text = "הפסק פעולה אם יבוא בקובץ נכשל"
        Me.CheckBoxContinueAfterError.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ButtonAdd.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonAdd.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ButtonAdd.Image = CType(resources.GetObject("ButtonAdd.Image"), System.Drawing.Image)
        Me.ButtonAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAdd.Location = New System.Drawing.Point(12, 340)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(101, 34)
        Me.ButtonAdd.TabIndex = 5
        Me.ButtonAdd.Text = "הוסף קובץ"
        Me.ButtonAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAdd.UseVisualStyleBackColor = False
        '
        'ButtonDelete
        '
        Me.ButtonDelete.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ButtonDelete.BackgroundImage = CType(resources.GetObject("ButtonDelete.BackgroundImage"), System.Drawing.Image)
        Me.ButtonDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButtonDelete.Enabled = False
        Me.ButtonDelete.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonDelete.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ButtonDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonDelete.Location = New System.Drawing.Point(130, 341)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(101, 34)
        Me.ButtonDelete.TabIndex = 5
        Me.ButtonDelete.Text = "הסר קובץ"
        Me.ButtonDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonDelete.UseVisualStyleBackColor = False
        '
        'Buttonstatus
        '
        Me.Buttonstatus.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Buttonstatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Buttonstatus.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Buttonstatus.Image = CType(resources.GetObject("Buttonstatus.Image"), System.Drawing.Image)
        Me.Buttonstatus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Buttonstatus.Location = New System.Drawing.Point(592, 12)
        Me.Buttonstatus.Name = "Buttonstatus"
        Me.Buttonstatus.Size = New System.Drawing.Size(135, 25)
        Me.Buttonstatus.TabIndex = 1
        Me.Buttonstatus.Text = "הצג סטטוס יבוא אחרון"
        Me.Buttonstatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Buttonstatus.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(13, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(292, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "הוסף קבצי תזרים בהם תתבצע פעולת היבוא המרובה"
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ButtonOK.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonOK.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ButtonOK.Image = CType(resources.GetObject("ButtonOK.Image"), System.Drawing.Image)
        Me.ButtonOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonOK.Location = New System.Drawing.Point(515, 341)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(105, 34)
        Me.ButtonOK.TabIndex = 7
        Me.ButtonOK.Text = "שמור וסגור"
        Me.ButtonOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonOK.UseVisualStyleBackColor = False
        '
        'ButtonRun
        '
        Me.ButtonRun.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ButtonRun.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonRun.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ButtonRun.Image = CType(resources.GetObject("ButtonRun.Image"), System.Drawing.Image)
        Me.ButtonRun.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonRun.Location = New System.Drawing.Point(284, 341)
        Me.ButtonRun.Name = "ButtonRun"
        Me.ButtonRun.Size = New System.Drawing.Size(144, 34)
        Me.ButtonRun.TabIndex = 9
        Me.ButtonRun.Text = "שמור והפעל יבוא"
        Me.ButtonRun.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonRun.UseVisualStyleBackColor = False
        '
        'CheckBoxMustMultiImportOnLoad
        '
        Me.CheckBoxMustMultiImportOnLoad.AutoSize = True
        Me.CheckBoxMustMultiImportOnLoad.Location = New System.Drawing.Point(444, 304)
        Me.CheckBoxMustMultiImportOnLoad.Name = "CheckBoxMustMultiImportOnLoad"
        Me.CheckBoxMustMultiImportOnLoad.Size = New System.Drawing.Size(142, 18)
        Me.CheckBoxMustMultiImportOnLoad.TabIndex = 10
        Me.CheckBoxMustMultiImportOnLoad.Text = "הפעל יבוא מרובה בפתיחה"
        Me.CheckBoxMustMultiImportOnLoad.UseVisualStyleBackColor = True
        '
        'FormSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ClientSize = New System.Drawing.Size(739, 387)
        Me.Controls.Add(Me.CheckBoxMustMultiImportOnLoad)
        Me.Controls.Add(Me.ButtonRun)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Buttonstatus)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.CheckBoxContinueAfterError)
        Me.Controls.Add(Me.CheckBoxFileConverter)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSetting"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "הגדרות יבוא מרובה"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBoxFileConverter As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents CheckBoxContinueAfterError As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents colfile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIgnoreResetLine As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Buttonstatus As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonRun As System.Windows.Forms.Button
    Friend WithEvents CheckBoxMustMultiImportOnLoad As System.Windows.Forms.CheckBox
End Class
