<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FoFiPrintEULA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FoFiPrintEULA))
        Me.rtxEULA = New System.Windows.Forms.RichTextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.chkAgree = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'rtxEULA
        '
        Me.rtxEULA.Location = New System.Drawing.Point(12, 12)
        Me.rtxEULA.Name = "rtxEULA"
        Me.rtxEULA.Size = New System.Drawing.Size(528, 220)
        Me.rtxEULA.TabIndex = 0
        Me.rtxEULA.Text = ""
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(464, 236)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'chkAgree
        '
        Me.chkAgree.AutoSize = True
        Me.chkAgree.Location = New System.Drawing.Point(14, 240)
        Me.chkAgree.Name = "chkAgree"
        Me.chkAgree.Size = New System.Drawing.Size(15, 14)
        Me.chkAgree.TabIndex = 3
        Me.chkAgree.UseVisualStyleBackColor = True
        '
        'FoFiPrintEULA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 262)
        Me.Controls.Add(Me.chkAgree)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.rtxEULA)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FoFiPrintEULA"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FoFiPrint: End User License Agreement"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtxEULA As System.Windows.Forms.RichTextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents chkAgree As System.Windows.Forms.CheckBox

End Class
