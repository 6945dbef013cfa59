<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentationTouteCompilation
    Inherits System.Windows.Forms.Form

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

    'Windows Form Designer
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.DataGridViewCompilation = New System.Windows.Forms.DataGridView
        Me.btnQuit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtInfoFile = New System.Windows.Forms.TextBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.txtDirInfo = New System.Windows.Forms.TextBox
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridViewCompilation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.MediumAquamarine
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Location = New System.Drawing.Point(-6, -1)
        Me.Panel3.Name = Eb30.d3Y5(Nothing, 439019229, 5, 2)
        Me.Panel3.Size = New System.Drawing.Size(1075, 49)
        Me.Panel3.TabIndex = 164
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font(Eb30.d3Y5(Nothing, 439019213, 15, 0), 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label11.Location = New System.Drawing.Point(373, 8)
        Me.Label11.Name = Eb30.d3Y5(Nothing, 439019060, 3, 8)
        Me.Label11.Size = New System.Drawing.Size(269, 31)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = Eb30.d3Y5(Nothing, 439019009, 10, 1)
        '
        'DataGridViewCompilation
        '
        Me.DataGridViewCompilation.AllowUserToAddRows = False
        Me.DataGridViewCompilation.AllowUserToDeleteRows = False
        Me.DataGridViewCompilation.AllowUserToOrderColumns = True
        Me.DataGridViewCompilation.AllowUserToResizeColumns = False
        Me.DataGridViewCompilation.AllowUserToResizeRows = False
        Me.DataGridViewCompilation.BackgroundColor = System.Drawing.Color.GhostWhite
        Me.DataGridViewCompilation.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewCompilation.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridViewCompilation.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle1.Font = New System.Drawing.Font(Eb30.d3Y5(Nothing, 439019213, 14, 0), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.DataGridViewCompilation.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewCompilation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewCompilation.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle2.Font = New System.Drawing.Font(Eb30.d3Y5(Nothing, 439019209, 12, 4), 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCompilation.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewCompilation.GridColor = System.Drawing.Color.Gray
        Me.DataGridViewCompilation.Location = New System.Drawing.Point(84, 130)
        Me.DataGridViewCompilation.MultiSelect = False
        Me.DataGridViewCompilation.Name = Eb30.d3Y5(Nothing, 439019498, 7, 1)
        Me.DataGridViewCompilation.ReadOnly = True
        Me.DataGridViewCompilation.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font(Eb30.d3Y5(Nothing, 439019205, 15, 8), 7.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.DataGridViewCompilation.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewCompilation.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font(Eb30.d3Y5(Nothing, 439019209, 2, 4), 12.0!)
        Me.DataGridViewCompilation.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewCompilation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewCompilation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewCompilation.Size = New System.Drawing.Size(863, 390)
        Me.DataGridViewCompilation.TabIndex = 165
        '
        'btnQuit
        '
        Me.btnQuit.BackColor = System.Drawing.Color.Teal
        Me.btnQuit.Font = New System.Drawing.Font(Eb30.d3Y5(Nothing, 439019215, 9, 2), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuit.ForeColor = System.Drawing.Color.Teal
        Me.btnQuit.Location = New System.Drawing.Point(1044, 2)
        Me.btnQuit.Name = Eb30.d3Y5(Nothing, 439019297, 13, 0)
        Me.btnQuit.Size = New System.Drawing.Size(75, 27)
        Me.btnQuit.TabIndex = 167
        Me.btnQuit.Text = Eb30.d3Y5(Nothing, 439019272, 14, 2)
        Me.btnQuit.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font(Eb30.d3Y5(Nothing, 439019213, 7, 0), 14.0!)
        Me.btnSave.ForeColor = System.Drawing.Color.GhostWhite
        Me.btnSave.Location = New System.Drawing.Point(84, 552)
        Me.btnSave.Name = Eb30.d3Y5(Nothing, 439019284, 13, 7)
        Me.btnSave.Size = New System.Drawing.Size(115, 35)
        Me.btnSave.TabIndex = 168
        Me.btnSave.Text = Eb30.d3Y5(Nothing, 439019387, 5, 2)
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'txtInfoFile
        '
        Me.txtInfoFile.BackColor = System.Drawing.Color.GhostWhite
        Me.txtInfoFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInfoFile.Font = New System.Drawing.Font(Eb30.d3Y5(Nothing, 439019211, 14, 6), 10.0!)
        Me.txtInfoFile.ForeColor = System.Drawing.Color.Navy
        Me.txtInfoFile.Location = New System.Drawing.Point(84, 526)
        Me.txtInfoFile.Name = Eb30.d3Y5(Nothing, 439018717, 15, 5)
        Me.txtInfoFile.ReadOnly = True
        Me.txtInfoFile.Size = New System.Drawing.Size(863, 23)
        Me.txtInfoFile.TabIndex = 170
        '
        'txtDirInfo
        '
        Me.txtDirInfo.BackColor = System.Drawing.Color.GhostWhite
        Me.txtDirInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDirInfo.Font = New System.Drawing.Font(Eb30.d3Y5(Nothing, 439019215, 0, 2), 10.0!)
        Me.txtDirInfo.ForeColor = System.Drawing.Color.Teal
        Me.txtDirInfo.Location = New System.Drawing.Point(205, 560)
        Me.txtDirInfo.Name = Eb30.d3Y5(Nothing, 439018524, 10, 8)
        Me.txtDirInfo.ReadOnly = True
        Me.txtDirInfo.Size = New System.Drawing.Size(742, 23)
        Me.txtDirInfo.TabIndex = 173
        Me.txtDirInfo.Visible = False
        '
        'DocumentationTouteCompilation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(1361, 622)
        Me.Controls.Add(Me.txtDirInfo)
        Me.Controls.Add(Me.txtInfoFile)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.DataGridViewCompilation)
        Me.Controls.Add(Me.btnQuit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = Eb30.d3Y5(Nothing, 439018580, 2, 4)
        Me.Text = Eb30.d3Y5(Nothing, 439018988, 7, 4)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridViewCompilation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewCompilation As System.Windows.Forms.DataGridView
    Friend WithEvents btnQuit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtInfoFile As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtDirInfo As System.Windows.Forms.TextBox
End Class
