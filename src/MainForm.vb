Imports System.Windows.Forms

Public Class MainForm
    ' The sentence last accepted with OK; the next dialog starts with it.
    Private _Line As String = ""

    Public Sub BtnMerksatzClick(ByVal sender As Object, ByVal e As EventArgs)
        ShowDlgPWLine(False)
    End Sub

    Public Sub BtnDemoClick(ByVal sender As Object, ByVal e As EventArgs)
        ShowDlgPWLine(True)
    End Sub

    ''' <summary>
    ''' Both buttons share this path, and Demo runs only after the last accepted sentence is handed
    ''' over, so whatever Demo sets is what the dialog opens with. Cancel leaves _Line and both
    ''' labels unchanged.
    ''' </summary>
    Private Sub ShowDlgPWLine(ByVal demo As Boolean)
        Using dlg As New DlgPWLine
            dlg.Line = _Line
            If demo Then
                dlg.Demo()
            End If
            ' Passwort is read while the dialog is still alive, before Using disposes it.
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                _Line = dlg.Line
                lblLine.Text = "Merksatz: " & _Line
                lblPasswort.Text = "Passwort: " & dlg.Passwort
            End If
        End Using
    End Sub
End Class
