<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainOfficeConverter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainOfficeConverter))
        Me.Label1 = New System.Windows.Forms.Label
        Me.gbMain = New System.Windows.Forms.GroupBox
        Me.lblCredits = New System.Windows.Forms.Label
        Me.btnStart = New System.Windows.Forms.Button
        Me.txtSavePath = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.rbtnLow_High = New System.Windows.Forms.RadioButton
        Me.rbtnHigh_Low = New System.Windows.Forms.RadioButton
        Me.gbMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Algerian", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(164, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(346, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Welcome to office ver. converter"
        '
        'gbMain
        '
        Me.gbMain.Controls.Add(Me.lblCredits)
        Me.gbMain.Controls.Add(Me.btnStart)
        Me.gbMain.Controls.Add(Me.txtSavePath)
        Me.gbMain.Controls.Add(Me.Label3)
        Me.gbMain.Controls.Add(Me.txtPath)
        Me.gbMain.Controls.Add(Me.Label2)
        Me.gbMain.Controls.Add(Me.rbtnLow_High)
        Me.gbMain.Controls.Add(Me.rbtnHigh_Low)
        Me.gbMain.Location = New System.Drawing.Point(12, 33)
        Me.gbMain.Name = "gbMain"
        Me.gbMain.Size = New System.Drawing.Size(650, 218)
        Me.gbMain.TabIndex = 1
        Me.gbMain.TabStop = False
        Me.gbMain.Text = "Tools"
        '
        'lblCredits
        '
        Me.lblCredits.AutoSize = True
        Me.lblCredits.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCredits.Location = New System.Drawing.Point(493, 181)
        Me.lblCredits.Name = "lblCredits"
        Me.lblCredits.Size = New System.Drawing.Size(151, 18)
        Me.lblCredits.TabIndex = 7
        Me.lblCredits.Text = "Made by -> Alex Morgan"
        '
        'btnStart
        '
        Me.btnStart.Font = New System.Drawing.Font("Algerian", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.Location = New System.Drawing.Point(194, 180)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(263, 23)
        Me.btnStart.TabIndex = 6
        Me.btnStart.Text = "START CONVERTING"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'txtSavePath
        '
        Me.txtSavePath.Location = New System.Drawing.Point(257, 132)
        Me.txtSavePath.Name = "txtSavePath"
        Me.txtSavePath.Size = New System.Drawing.Size(387, 20)
        Me.txtSavePath.TabIndex = 5
        Me.txtSavePath.Text = "Click Here to Select Save Path..."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(6, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Where to Save :-"
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(257, 89)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(387, 20)
        Me.txtPath.TabIndex = 3
        Me.txtPath.Text = "Click Here to Select File..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(177, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Select File to Convert :- "
        '
        'rbtnLow_High
        '
        Me.rbtnLow_High.AutoSize = True
        Me.rbtnLow_High.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnLow_High.Location = New System.Drawing.Point(394, 30)
        Me.rbtnLow_High.Name = "rbtnLow_High"
        Me.rbtnLow_High.Size = New System.Drawing.Size(250, 22)
        Me.rbtnLow_High.TabIndex = 1
        Me.rbtnLow_High.TabStop = True
        Me.rbtnLow_High.Text = "Lower Version ---> Higher Version"
        Me.rbtnLow_High.UseVisualStyleBackColor = True
        '
        'rbtnHigh_Low
        '
        Me.rbtnHigh_Low.AutoSize = True
        Me.rbtnHigh_Low.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnHigh_Low.Location = New System.Drawing.Point(6, 30)
        Me.rbtnHigh_Low.Name = "rbtnHigh_Low"
        Me.rbtnHigh_Low.Size = New System.Drawing.Size(250, 22)
        Me.rbtnHigh_Low.TabIndex = 0
        Me.rbtnHigh_Low.TabStop = True
        Me.rbtnHigh_Low.Text = "Higher Version ---> Lower Version"
        Me.rbtnHigh_Low.UseVisualStyleBackColor = True
        '
        'frmMainOfficeConverter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 263)
        Me.Controls.Add(Me.gbMain)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMainOfficeConverter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OFFICE -> VER. Converter"
        Me.gbMain.ResumeLayout(False)
        Me.gbMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbMain As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnLow_High As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnHigh_Low As System.Windows.Forms.RadioButton
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents txtSavePath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCredits As System.Windows.Forms.Label

End Class
