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
        Me.Test32bit = New System.Windows.Forms.Button
        Me.Test64bit = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Test32bit
        '
        Me.Test32bit.Location = New System.Drawing.Point(12, 39)
        Me.Test32bit.Name = "Test32bit"
        Me.Test32bit.Size = New System.Drawing.Size(260, 23)
        Me.Test32bit.TabIndex = 0
        Me.Test32bit.Text = "Test 32-bit hittsdk.dll"
        Me.Test32bit.UseVisualStyleBackColor = True
        '
        'Test64bit
        '
        Me.Test64bit.Location = New System.Drawing.Point(12, 68)
        Me.Test64bit.Name = "Test64bit"
        Me.Test64bit.Size = New System.Drawing.Size(260, 23)
        Me.Test64bit.TabIndex = 1
        Me.Test64bit.Text = "Test 64-bit hittsdk_m64.dll"
        Me.Test64bit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Label1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 106)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Test64bit)
        Me.Controls.Add(Me.Test32bit)
        Me.Name = "Form1"
        Me.Text = "Test 32/64-bit H-ITT SDK"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Test32bit As System.Windows.Forms.Button
    Friend WithEvents Test64bit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
