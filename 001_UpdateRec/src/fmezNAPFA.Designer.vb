<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmezNAPFA
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmezNAPFA))
        Me.bnUpload = New System.Windows.Forms.Button()
        Me.bnDelete = New System.Windows.Forms.Button()
        Me.bnDownload = New System.Windows.Forms.Button()
        Me.bnGenerate = New System.Windows.Forms.Button()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.bnRFID = New System.Windows.Forms.Button()
        Me.RTBInstruction = New System.Windows.Forms.RichTextBox()
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblloading = New System.Windows.Forms.Label()
        Me.lbBuild = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'bnUpload
        '
        Me.bnUpload.BackColor = System.Drawing.Color.DarkRed
        Me.bnUpload.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.bnUpload.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkRed
        Me.bnUpload.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.bnUpload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnUpload.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnUpload.ForeColor = System.Drawing.Color.White
        Me.bnUpload.Location = New System.Drawing.Point(6, 10)
        Me.bnUpload.Name = "bnUpload"
        Me.bnUpload.Size = New System.Drawing.Size(153, 153)
        Me.bnUpload.TabIndex = 0
        Me.bnUpload.Text = "Upload Student Data"
        Me.bnUpload.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bnUpload.UseVisualStyleBackColor = False
        '
        'bnDelete
        '
        Me.bnDelete.BackColor = System.Drawing.Color.DarkGoldenrod
        Me.bnDelete.FlatAppearance.BorderColor = System.Drawing.Color.DarkGoldenrod
        Me.bnDelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGoldenrod
        Me.bnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Goldenrod
        Me.bnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnDelete.ForeColor = System.Drawing.Color.White
        Me.bnDelete.Location = New System.Drawing.Point(621, 10)
        Me.bnDelete.Name = "bnDelete"
        Me.bnDelete.Size = New System.Drawing.Size(153, 153)
        Me.bnDelete.TabIndex = 1
        Me.bnDelete.Text = "Delete Data In Server"
        Me.bnDelete.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bnDelete.UseVisualStyleBackColor = False
        '
        'bnDownload
        '
        Me.bnDownload.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.bnDownload.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.bnDownload.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkOliveGreen
        Me.bnDownload.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GreenYellow
        Me.bnDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnDownload.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnDownload.ForeColor = System.Drawing.Color.White
        Me.bnDownload.Location = New System.Drawing.Point(160, 10)
        Me.bnDownload.Name = "bnDownload"
        Me.bnDownload.Size = New System.Drawing.Size(153, 153)
        Me.bnDownload.TabIndex = 2
        Me.bnDownload.Text = "Download Test Results"
        Me.bnDownload.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bnDownload.UseVisualStyleBackColor = False
        '
        'bnGenerate
        '
        Me.bnGenerate.BackColor = System.Drawing.Color.MidnightBlue
        Me.bnGenerate.FlatAppearance.BorderColor = System.Drawing.Color.MidnightBlue
        Me.bnGenerate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MidnightBlue
        Me.bnGenerate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.bnGenerate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnGenerate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnGenerate.ForeColor = System.Drawing.Color.White
        Me.bnGenerate.Location = New System.Drawing.Point(466, 10)
        Me.bnGenerate.Name = "bnGenerate"
        Me.bnGenerate.Size = New System.Drawing.Size(153, 153)
        Me.bnGenerate.TabIndex = 3
        Me.bnGenerate.Text = "Generate Report"
        Me.bnGenerate.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bnGenerate.UseVisualStyleBackColor = False
        '
        'ofd
        '
        Me.ofd.Filter = "Comma delimited (*.csv)|*.csv*"
        Me.ofd.Title = "Open NAPFA CSV"
        '
        'bnRFID
        '
        Me.bnRFID.BackColor = System.Drawing.Color.LightSlateGray
        Me.bnRFID.FlatAppearance.BorderColor = System.Drawing.Color.DarkKhaki
        Me.bnRFID.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkKhaki
        Me.bnRFID.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSteelBlue
        Me.bnRFID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnRFID.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnRFID.ForeColor = System.Drawing.Color.White
        Me.bnRFID.Location = New System.Drawing.Point(312, 10)
        Me.bnRFID.Name = "bnRFID"
        Me.bnRFID.Size = New System.Drawing.Size(153, 153)
        Me.bnRFID.TabIndex = 6
        Me.bnRFID.Text = "Upload RFID Run Info"
        Me.bnRFID.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bnRFID.UseVisualStyleBackColor = False
        '
        'RTBInstruction
        '
        Me.RTBInstruction.BackColor = System.Drawing.Color.White
        Me.RTBInstruction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RTBInstruction.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTBInstruction.ForeColor = System.Drawing.Color.Black
        Me.RTBInstruction.Location = New System.Drawing.Point(6, 170)
        Me.RTBInstruction.Name = "RTBInstruction"
        Me.RTBInstruction.ReadOnly = True
        Me.RTBInstruction.Size = New System.Drawing.Size(768, 154)
        Me.RTBInstruction.TabIndex = 7
        Me.RTBInstruction.Text = resources.GetString("RTBInstruction.Text")
        '
        'lblloading
        '
        Me.lblloading.BackColor = System.Drawing.Color.Transparent
        Me.lblloading.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblloading.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblloading.Location = New System.Drawing.Point(-1, 1)
        Me.lblloading.Name = "lblloading"
        Me.lblloading.Size = New System.Drawing.Size(784, 347)
        Me.lblloading.TabIndex = 5
        Me.lblloading.Text = "Processing..."
        Me.lblloading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblloading.Visible = False
        '
        'lbBuild
        '
        Me.lbBuild.AutoSize = True
        Me.lbBuild.Location = New System.Drawing.Point(656, 331)
        Me.lbBuild.Name = "lbBuild"
        Me.lbBuild.Size = New System.Drawing.Size(50, 13)
        Me.lbBuild.TabIndex = 8
        Me.lbBuild.Text = "Build No."
        '
        'fmezNAPFA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PeachPuff
        Me.ClientSize = New System.Drawing.Size(779, 348)
        Me.Controls.Add(Me.lbBuild)
        Me.Controls.Add(Me.RTBInstruction)
        Me.Controls.Add(Me.bnRFID)
        Me.Controls.Add(Me.bnGenerate)
        Me.Controls.Add(Me.bnDownload)
        Me.Controls.Add(Me.bnDelete)
        Me.Controls.Add(Me.bnUpload)
        Me.Controls.Add(Me.lblloading)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "fmezNAPFA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ezNAPFA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bnUpload As System.Windows.Forms.Button
    Friend WithEvents bnDelete As System.Windows.Forms.Button
    Friend WithEvents bnDownload As System.Windows.Forms.Button
    Friend WithEvents bnGenerate As System.Windows.Forms.Button
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bnRFID As System.Windows.Forms.Button
    Friend WithEvents RTBInstruction As System.Windows.Forms.RichTextBox
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblloading As System.Windows.Forms.Label
    Friend WithEvents lbBuild As System.Windows.Forms.Label

End Class
