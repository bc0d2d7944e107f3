' A password dialog that builds the password from a line of text: the first character of each word
' is joined into tbPwd every time the rich text changes, and OK is enabled only while that
' password is non-empty. On each change, the nested highlighter marks the first letter of the word
' at the caret with KeywordColor and paints the rest of that word white. It wraps these selection
' changes in nested BeginUpdate/EndUpdate calls, which save and restore the user's selection and
' use Win32 messages to pause redraw and notifications.
Imports System.Windows.Forms
Imports System.Text.RegularExpressions


Public Class DlgPWLine
    ''' <summary>
    ''' Created on first use by KeywordHilighter, so access it through that property rather than
    ''' this field.
    ''' </summary>
    Private _KeyWordHilighter As RichTextBoxKeywordHilighter
    ''' <summary>
    ''' Matches the first word character after each word boundary, so "ab cd" yields the matches "a"
    ''' and "c".
    ''' </summary>
    Private ReadOnly PWRegex As New Regex("\b\w", RegexOptions.Compiled)

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()


        ' Fügen Sie Initialisierungscode nach dem InitializeComponent()-Aufruf hinzu.

    End Sub
    ''' <summary>
    ''' The label always shows the current length, and the OK button stays disabled until at least
    ''' one character is present.
    ''' </summary>
    Public Sub TbPwdTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        lblPasswortLength.Text = "Passwortlänge: " & tbPwd.TextLength
        If tbPwd.TextLength > 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub
    Public ReadOnly Property Passwort() As String
        Get
            Return tbPwd.Text
        End Get
    End Property
    Public Property Line() As String
        Get
            Return richTextBox1.Text
        End Get
        Set(ByVal value As String)
            richTextBox1.Text = value
        End Set
    End Property
    ''' <summary>
    ''' The first access creates the highlighter and binds it to richTextBox1, and later calls reuse
    ''' that instance.
    ''' </summary>
    Public ReadOnly Property KeywordHilighter() As RichTextBoxKeywordHilighter
        Get
            If _KeyWordHilighter Is Nothing Then
                _KeyWordHilighter = New RichTextBoxKeywordHilighter
                _KeyWordHilighter.RichTextBoxHL = richTextBox1
            End If
            Return _KeyWordHilighter
        End Get
    End Property
    ''' <summary>
    ''' The caret position, given by SelectionStart with no selection, picks the word to highlight.
    ''' </summary>
    Public Sub HilightAtCursor()
        Dim index As Integer = richTextBox1.SelectionStart
        KeywordHilighter.HilightAt(index)
    End Sub
    Public Sub Demo()
        richTextBox1.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\deflang1031{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}}{\colortbl ;\red255\green255\blue0;\red0\green0\blue0;\red255\green255\blue255;}\viewkind4\uc1\pard\highlight1\f0\fs20 M\cf2\highlight3 usik \highlight1 w\highlight3 ird \highlight1 s\highlight3 t\'f6rend \highlight1 o\highlight3 ft \highlight1 e\highlight3 mpfunden...\cf0\highlight0\par}"
        tbPwd.Text = "Mwsoe"


    End Sub

    ''' <summary>
    ''' Highlighting runs first, then tbPwd is rebuilt entirely from the first letters, so any
    ''' manual edit to tbPwd is replaced on the next text change.
    ''' </summary>
    Public Sub RichTextBox1TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim pwd As String = ""

        HilightAtCursor()

        For Each m As Match In PWRegex.Matches(richTextBox1.Text)
            pwd &= m.ToString
        Next
        tbPwd.Text = pwd

    End Sub

    Public Class RichTextBoxKeywordHilighter
        ' Finds start of word containing the keyword
        Private ReadOnly wordStartRegex As New Regex("\b\w", RegexOptions.Compiled Or RegexOptions.RightToLeft)
        ''' <summary>
        ''' Finds the last word character before a boundary, which is the end of the word that
        ''' starts at startIndex.
        ''' </summary>
        Private ReadOnly wordEndRegex As New Regex("\w\b", RegexOptions.Compiled)

        Private _keywordColor As Drawing.Color = Drawing.Color.Yellow
        Private _richTextBox As RichTextBox
        Private updater As New RichTextBoxUpdater
        ''' <summary>
        ''' Nesting depth; only the outermost BeginUpdate/EndUpdate pair saves and restores the
        ''' selection.
        ''' </summary>
        Private updating As Integer

        Private selectionStart As Integer
        Private selectionLength As Integer

        Public Property KeywordColor() As Drawing.Color
            Get
                Return _keywordColor
            End Get
            Set(ByVal value As Drawing.Color)
                _keywordColor = value
            End Set
        End Property

        Public Property RichTextBoxHL() As RichTextBox
            Get
                Return _richTextBox
            End Get
            Set(ByVal value As RichTextBox)
                _richTextBox = value
            End Set
        End Property

        ''' <summary>
        ''' Example: with text "ab cd" and index 4, the right-to-left search finds "c" at 3 and the
        ''' end search finds "d" at 4, so length is 2. "c" gets KeywordColor and "d" gets white.
        ''' </summary>
        Public Sub HilightAt(ByVal index As Integer)
            Dim m As Match
            Dim text As String = RichTextBoxHL.Text

            ' find start of word
            Dim startIndex As Integer = index
            m = wordStartRegex.Match(text, index)
            If m.Success Then
                startIndex = m.Index
            End If

            ' find end of word
            Dim endIndex As Integer = index - 1
            m = wordEndRegex.Match(text, startIndex)
            If m.Success Then
                endIndex = m.Index
            End If

            Dim length As Integer = endIndex - startIndex + 1

            If length = 0 Then
                ' no keyword
                Return
            End If

            ' do hilight
            BeginUpdate()

            ' Recoloring works through the selection, so the user's selection is changed here and
            ' put back by EndUpdate.
            RichTextBoxHL.SelectionStart = startIndex
            RichTextBoxHL.SelectionLength = 1
            RichTextBoxHL.SelectionBackColor = KeywordColor
            RichTextBoxHL.SelectionStart = startIndex + 1
            RichTextBoxHL.SelectionLength = length - 1
            RichTextBoxHL.SelectionBackColor = Drawing.Color.White

            EndUpdate()
        End Sub

        Public Sub Hilight()


        End Sub
        ''' <summary>
        ''' Only the outermost call stores the selection and suspends the control, so nested calls
        ''' cannot overwrite the saved values.
        ''' </summary>
        Private Sub BeginUpdate()
            updating += 1
            If updating > 1 Then
                Return
            End If
            ' save current settings
            selectionStart = RichTextBoxHL.SelectionStart
            selectionLength = RichTextBoxHL.SelectionLength
            updater.BeginUpdate(RichTextBoxHL)
        End Sub

        ''' <summary>
        ''' After the last matching call, this restores the saved selection and re-enables the
        ''' control, then invalidates it to repaint the changes made while redraw was off.
        ''' </summary>
        Private Sub EndUpdate()
            updating -= 1
            If updating > 0 Then
                Return
            End If
            RichTextBoxHL.SelectionLength = selectionLength
            RichTextBoxHL.SelectionStart = selectionStart
            updater.EndUpdate(RichTextBoxHL)
            RichTextBoxHL.Invalidate()
        End Sub
    End Class

    Private Class RichTextBoxUpdater
        ''' <summary>
        ''' EM_SETEVENTMASK (WM_USER + 69) sets which notifications the rich edit control sends, and
        ''' WM_SETREDRAW toggles painting.
        ''' </summary>
        Private Const EM_SETEVENTMASK As Integer = 1093
        Private Const WM_SETREDRAW As Integer = &HB
        Private updating As Integer
        Private oldEventMask As IntPtr

        Public Sub BeginUpdate(ByVal rtb As RichTextBox)
            updating += 1
            If updating > 1 Then
                Return
            End If
            ' A zero mask turns off notifications, and the previous mask returned here is kept for
            ' EndUpdate; redraw is then turned off with wParam 0.
            oldEventMask = SendMessage(New System.Runtime.InteropServices.HandleRef(rtb, rtb.Handle), EM_SETEVENTMASK, IntPtr.Zero, IntPtr.Zero)
            SendMessage(New System.Runtime.InteropServices.HandleRef(rtb, rtb.Handle), WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero)

        End Sub

        Public Sub EndUpdate(ByVal rtb As RichTextBox)
            updating -= 1
            If updating > 0 Then
                Return
            End If
            ' Runs in the reverse order of BeginUpdate: painting is turned back on first, then the
            ' saved event mask is restored.
            SendMessage(New System.Runtime.InteropServices.HandleRef(rtb, rtb.Handle), WM_SETREDRAW, New IntPtr(1), IntPtr.Zero)
            SendMessage(New System.Runtime.InteropServices.HandleRef(rtb, rtb.Handle), EM_SETEVENTMASK, IntPtr.Zero, oldEventMask)

        End Sub

        Private Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As System.Runtime.InteropServices.HandleRef, _
        ByVal Msg As UInteger, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Class
End Class
