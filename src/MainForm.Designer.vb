<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnMerksatz = New System.Windows.Forms.Button
        Me.btnDemo = New System.Windows.Forms.Button
        Me.lblLine = New System.Windows.Forms.Label
        Me.lblPasswort = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnMerksatz
        '
        Me.btnMerksatz.Location = New System.Drawing.Point(12, 12)
        Me.btnMerksatz.Name = "btnMerksatz"
        Me.btnMerksatz.Size = New System.Drawing.Size(90, 23)
        Me.btnMerksatz.TabIndex = 0
        Me.btnMerksatz.Text = "&Merksatz..."
        Me.btnMerksatz.UseVisualStyleBackColor = True
        AddHandler Me.btnMerksatz.Click, AddressOf Me.BtnMerksatzClick
        '
        'btnDemo
        '
        Me.btnDemo.Location = New System.Drawing.Point(108, 12)
        Me.btnDemo.Name = "btnDemo"
        Me.btnDemo.Size = New System.Drawing.Size(90, 23)
        Me.btnDemo.TabIndex = 1
        Me.btnDemo.Text = "&Demo..."
        Me.btnDemo.UseVisualStyleBackColor = True
        AddHandler Me.btnDemo.Click, AddressOf Me.BtnDemoClick
        '
        'lblLine
        '
        Me.lblLine.Location = New System.Drawing.Point(12, 46)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(385, 17)
        Me.lblLine.TabIndex = 2
        Me.lblLine.Text = "Merksatz: "
        '
        'lblPasswort
        '
        Me.lblPasswort.Location = New System.Drawing.Point(12, 70)
        Me.lblPasswort.Name = "lblPasswort"
        Me.lblPasswort.Size = New System.Drawing.Size(385, 17)
        Me.lblPasswort.TabIndex = 3
        Me.lblPasswort.Text = "Passwort: "
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 98)
        Me.Controls.Add(Me.lblPasswort)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.btnDemo)
        Me.Controls.Add(Me.btnMerksatz)
        Me.Name = "MainForm"
        Me.Text = "PwdMemory"
        Me.ResumeLayout(False)

    End Sub
    Private btnMerksatz As System.Windows.Forms.Button
    Private btnDemo As System.Windows.Forms.Button
    Private lblLine As System.Windows.Forms.Label
    Private lblPasswort As System.Windows.Forms.Label
End Class
