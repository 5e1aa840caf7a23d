<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConnWizardPage1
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
        Me.btnNext = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbIncorrect = New System.Windows.Forms.RadioButton()
        Me.rbCorrect = New System.Windows.Forms.RadioButton()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Location = New System.Drawing.Point(347, 306)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 0
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblWarning)
        Me.Panel2.Controls.Add(Me.rbIncorrect)
        Me.Panel2.Controls.Add(Me.rbCorrect)
        Me.Panel2.Location = New System.Drawing.Point(59, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(417, 259)
        Me.Panel2.TabIndex = 18
        '
        'rbIncorrect
        '
        Me.rbIncorrect.AutoSize = True
        Me.rbIncorrect.Location = New System.Drawing.Point(33, 206)
        Me.rbIncorrect.Name = "rbIncorrect"
        Me.rbIncorrect.Size = New System.Drawing.Size(67, 17)
        Me.rbIncorrect.TabIndex = 14
        Me.rbIncorrect.TabStop = True
        Me.rbIncorrect.Text = "Incorrect"
        Me.rbIncorrect.UseVisualStyleBackColor = True
        '
        'rbCorrect
        '
        Me.rbCorrect.AutoSize = True
        Me.rbCorrect.Location = New System.Drawing.Point(288, 213)
        Me.rbCorrect.Name = "rbCorrect"
        Me.rbCorrect.Size = New System.Drawing.Size(59, 17)
        Me.rbCorrect.TabIndex = 15
        Me.rbCorrect.TabStop = True
        Me.rbCorrect.Text = "Correct"
        Me.rbCorrect.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(111, 306)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblWarning
        '
        Me.lblWarning.AutoSize = True
        Me.lblWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.Location = New System.Drawing.Point(49, 188)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(298, 15)
        Me.lblWarning.TabIndex = 17
        Me.lblWarning.Text = "Warning remove your connection immediately"
        '
        'ConnWizardPage1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 341)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnNext)
        Me.Name = "ConnWizardPage1"
        Me.Text = "ConnWizardPage1"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbIncorrect As System.Windows.Forms.RadioButton
    Friend WithEvents rbCorrect As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblWarning As System.Windows.Forms.Label
End Class
