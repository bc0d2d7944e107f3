Imports System.Linq
Imports System.Windows.Forms
Imports Xunit

Public Class MainFormTests
    ''' <summary>
    ''' Clicks a button of the main window; a timer finds the modal dialog, records the sentence it
    ''' opened with, lets fill change it and closes it with the dialog button named by close.
    ''' </summary>
    Private Shared Function OpenDialog(ByVal main As MainForm, ByVal button As String, ByVal fill As Action(Of DlgPWLine), ByVal close As String) As String
        ' This stays Nothing if no dialog was ever found.
        Dim opened As String = Nothing
        Using timer As New Timer With {.Interval = 50}
            ' Ticks run inside the modal message loop of ShowDialog, which the button click starts
            ' and which blocks until the dialog closes.
            AddHandler timer.Tick, Sub()
                                       Dim dlg As DlgPWLine = Application.OpenForms.OfType(Of DlgPWLine)().FirstOrDefault()
                                       ' The dialog may not be open on the first ticks, so the
                                       ' timer keeps polling every 50 ms.
                                       If dlg Is Nothing Then Return
                                       ' Stopping first keeps later ticks from acting on the
                                       ' dialog while it is being filled or closed.
                                       timer.Stop()
                                       opened = dlg.Line
                                       Try
                                           fill(dlg)
                                       Finally
                                           ' This sits in Finally so the dialog closes even when
                                           ' fill throws; otherwise ShowDialog would never return
                                           ' and the test would hang.
                                           Find(Of Button)(dlg, close).PerformClick()
                                       End Try
                                   End Sub
            timer.Start()
            ' This returns only after the timer has closed the dialog, so opened is set by then.
            Find(Of Button)(main, button).PerformClick()
        End Using
        Return opened
    End Function

    <Fact>
    Public Sub ButtonsOpenTheDialogAndOKTakesItsResult()
        Using main As New MainForm
            main.Show()
            Dim lblLine As Label = Find(Of Label)(main, "lblLine")
            Dim lblPasswort As Label = Find(Of Label)(main, "lblPasswort")

            Assert.Equal("", OpenDialog(main, "btnMerksatz", Sub(dlg) dlg.Line = "Ich bin 7 Jahre", "btnOK"))
            Assert.Equal("Merksatz: Ich bin 7 Jahre", lblLine.Text)
            Assert.Equal("Passwort: Ib7J", lblPasswort.Text)

            ' The dialog opens with the sentence accepted before, and Cancel leaves both labels
            ' unchanged.
            Assert.Equal("Ich bin 7 Jahre", OpenDialog(main, "btnMerksatz", Sub(dlg) dlg.Line = "Anders", "btnCancel"))
            Assert.Equal("Merksatz: Ich bin 7 Jahre", lblLine.Text)
            Assert.Equal("Passwort: Ib7J", lblPasswort.Text)

            ' An empty fill lets OK accept exactly what Demo put into the dialog.
            OpenDialog(main, "btnDemo", Sub(dlg)
                                        End Sub, "btnOK")
            Assert.StartsWith("Merksatz: Musik wird störend oft empfunden...", lblLine.Text)
            Assert.Equal("Passwort: Mwsoe", lblPasswort.Text)
        End Using
    End Sub
End Class
