<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog1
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
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.ckCoord = New System.Windows.Forms.CheckBox()
        Me.ckAddr = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(466, 228)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(69, 26)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Cancel"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(377, 228)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(69, 26)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lv1
        '
        Me.lv1.FullRowSelect = True
        Me.lv1.GridLines = True
        Me.lv1.HideSelection = False
        Me.lv1.Location = New System.Drawing.Point(30, 23)
        Me.lv1.MultiSelect = False
        Me.lv1.Name = "lv1"
        Me.lv1.ShowGroups = False
        Me.lv1.Size = New System.Drawing.Size(505, 181)
        Me.lv1.TabIndex = 2
        Me.lv1.UseCompatibleStateImageBehavior = False
        Me.lv1.View = System.Windows.Forms.View.Details
        '
        'ckCoord
        '
        Me.ckCoord.AutoSize = True
        Me.ckCoord.Enabled = False
        Me.ckCoord.Location = New System.Drawing.Point(30, 232)
        Me.ckCoord.Name = "ckCoord"
        Me.ckCoord.Size = New System.Drawing.Size(109, 17)
        Me.ckCoord.TabIndex = 3
        Me.ckCoord.Text = "Copy Coordinates"
        Me.ckCoord.UseVisualStyleBackColor = True
        '
        'ckAddr
        '
        Me.ckAddr.AutoSize = True
        Me.ckAddr.Enabled = False
        Me.ckAddr.Location = New System.Drawing.Point(170, 232)
        Me.ckAddr.Name = "ckAddr"
        Me.ckAddr.Size = New System.Drawing.Size(91, 17)
        Me.ckAddr.TabIndex = 4
        Me.ckAddr.Text = "Copy Address"
        Me.ckAddr.UseVisualStyleBackColor = True
        '
        'Dialog1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 275)
        Me.Controls.Add(Me.ckAddr)
        Me.Controls.Add(Me.ckCoord)
        Me.Controls.Add(Me.lv1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "Dialog1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents ckCoord As System.Windows.Forms.CheckBox
    Friend WithEvents ckAddr As System.Windows.Forms.CheckBox
End Class
