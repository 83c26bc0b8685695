<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.btnOpenPDFFile = New System.Windows.Forms.Button()
        Me.tFileName = New System.Windows.Forms.TextBox()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nPointsAboveBottom = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkUseFullPath = New System.Windows.Forms.CheckBox()
        Me.nFontSize = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.nPointsAboveBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOpenPDFFile
        '
        Me.btnOpenPDFFile.Location = New System.Drawing.Point(12, 12)
        Me.btnOpenPDFFile.Name = "btnOpenPDFFile"
        Me.btnOpenPDFFile.Size = New System.Drawing.Size(88, 23)
        Me.btnOpenPDFFile.TabIndex = 0
        Me.btnOpenPDFFile.Text = "Open PDF File"
        Me.btnOpenPDFFile.UseVisualStyleBackColor = True
        '
        'tFileName
        '
        Me.tFileName.Location = New System.Drawing.Point(106, 14)
        Me.tFileName.Name = "tFileName"
        Me.tFileName.Size = New System.Drawing.Size(374, 20)
        Me.tFileName.TabIndex = 1
        '
        'btnGo
        '
        Me.btnGo.Enabled = False
        Me.btnGo.Location = New System.Drawing.Point(12, 42)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(88, 71)
        Me.btnGo.TabIndex = 2
        Me.btnGo.Text = "Go"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(232, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Number of Points Above Bottom of Page:"
        '
        'nPointsAboveBottom
        '
        Me.nPointsAboveBottom.Location = New System.Drawing.Point(439, 40)
        Me.nPointsAboveBottom.Name = "nPointsAboveBottom"
        Me.nPointsAboveBottom.Size = New System.Drawing.Size(41, 20)
        Me.nPointsAboveBottom.TabIndex = 4
        Me.nPointsAboveBottom.Value = New Decimal(New Integer() {18, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(348, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Use full file path:"
        '
        'chkUseFullPath
        '
        Me.chkUseFullPath.AutoSize = True
        Me.chkUseFullPath.Checked = True
        Me.chkUseFullPath.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseFullPath.Location = New System.Drawing.Point(439, 94)
        Me.chkUseFullPath.Name = "chkUseFullPath"
        Me.chkUseFullPath.Size = New System.Drawing.Size(15, 14)
        Me.chkUseFullPath.TabIndex = 6
        Me.chkUseFullPath.UseVisualStyleBackColor = True
        '
        'nFontSize
        '
        Me.nFontSize.Location = New System.Drawing.Point(439, 68)
        Me.nFontSize.Name = "nFontSize"
        Me.nFontSize.Size = New System.Drawing.Size(41, 20)
        Me.nFontSize.TabIndex = 8
        Me.nFontSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(379, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Font Size:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 124)
        Me.Controls.Add(Me.nFontSize)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkUseFullPath)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nPointsAboveBottom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.tFileName)
        Me.Controls.Add(Me.btnOpenPDFFile)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.nPointsAboveBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOpenPDFFile As System.Windows.Forms.Button
    Friend WithEvents tFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nPointsAboveBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkUseFullPath As System.Windows.Forms.CheckBox
    Friend WithEvents nFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
