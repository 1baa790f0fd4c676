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
        Me.device_number = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.RUN = New System.Windows.Forms.Button
        Me.exit_button = New System.Windows.Forms.Button
        Me.RxMessageBox = New System.Windows.Forms.ListBox
        CType(Me.device_number, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'device_number
        '
        Me.device_number.Location = New System.Drawing.Point(65, 59)
        Me.device_number.Name = "device_number"
        Me.device_number.Size = New System.Drawing.Size(120, 20)
        Me.device_number.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(70, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Device Number"
        '
        'RUN
        '
        Me.RUN.Location = New System.Drawing.Point(65, 122)
        Me.RUN.Name = "RUN"
        Me.RUN.Size = New System.Drawing.Size(75, 23)
        Me.RUN.TabIndex = 2
        Me.RUN.Text = "RUN"
        Me.RUN.UseVisualStyleBackColor = True
        '
        'exit_button
        '
        Me.exit_button.Location = New System.Drawing.Point(65, 190)
        Me.exit_button.Name = "exit_button"
        Me.exit_button.Size = New System.Drawing.Size(75, 23)
        Me.exit_button.TabIndex = 3
        Me.exit_button.Text = "EXIT"
        Me.exit_button.UseVisualStyleBackColor = True
        '
        'RxMessageBox
        '
        Me.RxMessageBox.FormattingEnabled = True
        Me.RxMessageBox.Location = New System.Drawing.Point(234, 169)
        Me.RxMessageBox.Name = "RxMessageBox"
        Me.RxMessageBox.Size = New System.Drawing.Size(163, 238)
        Me.RxMessageBox.TabIndex = 4
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 440)
        Me.Controls.Add(Me.RxMessageBox)
        Me.Controls.Add(Me.exit_button)
        Me.Controls.Add(Me.RUN)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.device_number)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.device_number, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents device_number As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RUN As System.Windows.Forms.Button
    Friend WithEvents exit_button As System.Windows.Forms.Button
    Friend WithEvents RxMessageBox As System.Windows.Forms.ListBox

End Class
