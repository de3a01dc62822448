<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStatus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormStatus))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.colfile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCause = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDateImport = New System.Windows.Forms.Label()
        Me.ButtonEndProssecc = New System.Windows.Forms.Button()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colfile, Me.ColCause})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 36)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(604, 285)
        Me.DataGridView1.TabIndex = 2
        '
        'colfile
        '
        Me.colfile.HeaderText = "שם קובץ"
        Me.colfile.Name = "colfile"
        Me.colfile.ReadOnly = True
        Me.colfile.Width = 300
        '
        'ColCause
        '
        Me.ColCause.HeaderText = "סטטוס"
        Me.ColCause.Name = "ColCause"
        Me.ColCause.ReadOnly = True
        Me.ColCause.Width = 300
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = " סטטוס יבוא אחרון"
        '
        'lblDateImport
        '
        Me.lblDateImport.AutoSize = True
        Me.lblDateImport.Location = New System.Drawing.Point(124, 13)
        Me.lblDateImport.Name = "lblDateImport"
        Me.lblDateImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateImport.Size = New System.Drawing.Size(56, 14)
        Me.lblDateImport.TabIndex = 5
        Me.lblDateImport.Text = "תאריך יבוא"
        '
        'ButtonEndProssecc
        '
        Me.ButtonEndProssecc.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ButtonEndProssecc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.ButtonEndProssecc.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ButtonEndProssecc.Location = New System.Drawing.Point(-21, 327)
        Me.ButtonEndProssecc.Name = "ButtonEndProssecc"
        Me.ButtonEndProssecc.Size = New System.Drawing.Size(75, 25)
        Me.ButtonEndProssecc.TabIndex = 1
        Me.ButtonEndProssecc.Text = "עצור פעולה"
        Me.ButtonEndProssecc.UseVisualStyleBackColor = False
        Me.ButtonEndProssecc.Visible = False
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Font = New System.Drawing.Font("Arial", 10.25!, System.Drawing.FontStyle.Bold)
        Me.LabelStatus.ForeColor = System.Drawing.Color.Lime
        Me.LabelStatus.Location = New System.Drawing.Point(21, 332)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(0, 16)
        Me.LabelStatus.TabIndex = 6
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ButtonOK.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonOK.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ButtonOK.Image = CType(resources.GetObject("ButtonOK.Image"), System.Drawing.Image)
        Me.ButtonOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonOK.Location = New System.Drawing.Point(12, 358)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(105, 34)
        Me.ButtonOK.TabIndex = 7
        Me.ButtonOK.Text = "שמור וסגור"
        Me.ButtonOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonOK.UseVisualStyleBackColor = False
        '
        'FormStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ClientSize = New System.Drawing.Size(623, 404)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.lblDateImport)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ButtonEndProssecc)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormStatus"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "סטטוס יבוא מרובה"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDateImport As System.Windows.Forms.Label
    Friend WithEvents colfile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCause As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonEndProssecc As System.Windows.Forms.Button
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
