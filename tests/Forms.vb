Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Reaches the private controls of the program's forms and types into them as the keyboard does.
''' </summary>
Public Module Forms
    Public Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Sends one WM_CHAR a character through the control's own WndProc, at the caret.
    ''' </summary>
    Public Sub TypeText(ByVal box As Control, ByVal text As String)
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each c As Char In text
            wndProc.Invoke(box, New Object() {Message.Create(box.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)})
        Next
    End Sub
End Module
