<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfig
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
        Me.lblConnectionTimeOut = New System.Windows.Forms.Label()
        Me.nudConnectionTimeOut = New System.Windows.Forms.NumericUpDown()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.nudConnectionTimeOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblConnectionTimeOut
        '
        Me.lblConnectionTimeOut.AutoSize = True
        Me.lblConnectionTimeOut.Location = New System.Drawing.Point(100, 20)
        Me.lblConnectionTimeOut.Name = "lblConnectionTimeOut"
        Me.lblConnectionTimeOut.Text = "حداکثر زمان انتظار برای پاسخ سرور (دقیقه)"
        '
        'nudConnectionTimeOut
        '
        Me.nudConnectionTimeOut.Location = New System.Drawing.Point(20, 18)
        Me.nudConnectionTimeOut.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudConnectionTimeOut.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudConnectionTimeOut.Name = "nudConnectionTimeOut"
        Me.nudConnectionTimeOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nudConnectionTimeOut.Size = New System.Drawing.Size(60, 21)
        Me.nudConnectionTimeOut.TabIndex = 0
        Me.nudConnectionTimeOut.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(220, 60)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "ذخیره"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(139, 60)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "انصراف"
        '
        'FrmConfig
        '
        Me.AcceptButton = Me.btnSave
        Me.CancelButton = Me.btnCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 100)
        Me.Controls.Add(Me.lblConnectionTimeOut)
        Me.Controls.Add(Me.nudConnectionTimeOut)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConfig"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "تنظیمات برنامه"
        CType(Me.nudConnectionTimeOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblConnectionTimeOut As System.Windows.Forms.Label
    Friend WithEvents nudConnectionTimeOut As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
