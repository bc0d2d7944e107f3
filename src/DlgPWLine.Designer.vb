<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgPWLine
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgPWLine))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.label1 = New System.Windows.Forms.Label
        Me.richTextBox1 = New System.Windows.Forms.RichTextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.tbPwd = New System.Windows.Forms.TextBox
        Me.lblPasswortLength = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(322, 99)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(241, 99)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Abbrechen"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(12, 9)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(56, 21)
        Me.label1.TabIndex = 1
        Me.label1.Text = "&Merksatz:"
        '
        'richTextBox1
        '
        Me.richTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.richTextBox1.Location = New System.Drawing.Point(74, 6)
        Me.richTextBox1.Name = "richTextBox1"
        Me.richTextBox1.Size = New System.Drawing.Size(323, 44)
        Me.richTextBox1.TabIndex = 2
        Me.richTextBox1.Text = ""
        AddHandler Me.richTextBox1.TextChanged, AddressOf Me.RichTextBox1TextChanged
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(12, 64)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(56, 23)
        Me.label2.TabIndex = 3
        Me.label2.Text = "&Passwort:"
        '
        'tbPwd
        '
        Me.tbPwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPwd.Location = New System.Drawing.Point(74, 61)
        Me.tbPwd.Name = "tbPwd"
        Me.tbPwd.Size = New System.Drawing.Size(146, 22)
        Me.tbPwd.TabIndex = 4
        AddHandler Me.tbPwd.TextChanged, AddressOf Me.TbPwdTextChanged
        '
        'lblPasswortLength
        '
        Me.lblPasswortLength.Location = New System.Drawing.Point(226, 64)
        Me.lblPasswortLength.Name = "lblPasswortLength"
        Me.lblPasswortLength.Size = New System.Drawing.Size(100, 17)
        Me.lblPasswortLength.TabIndex = 6
        Me.lblPasswortLength.Text = "Passwortlänge:     "
        '
        'DlgPWLine
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(409, 134)
        Me.Controls.Add(Me.lblPasswortLength)
        Me.Controls.Add(Me.tbPwd)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.richTextBox1)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DlgPWLine"
        Me.Text = "DlgPWLine"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private btnOK As System.Windows.Forms.Button
    Private btnCancel As System.Windows.Forms.Button
    Private label1 As System.Windows.Forms.Label
    Private richTextBox1 As System.Windows.Forms.RichTextBox
    Private label2 As System.Windows.Forms.Label
    Private tbPwd As System.Windows.Forms.TextBox
    Private lblPasswortLength As System.Windows.Forms.Label
End Class
