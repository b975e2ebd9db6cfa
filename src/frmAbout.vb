''' <summary>
''' Fills the about box's rich text control, when the form loads, with four lines of text, each in
''' its own font, size and colour, and opens any link clicked in that text in an external browser
''' process. Each insertion selects an empty range at the running position nStart, sets the
''' selection's formatting, and then replaces the selection.
''' </summary>
Public Class frmAbout

    ''' <summary>
    ''' Replaced on every link click, so it only refers to the most recently started browser
    ''' process.
    ''' </summary>
    Public p As New Process

    Private Sub rtxAbout_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtxAbout.LinkClicked
        ' e.LinkText is the clicked link's text, passed to the browser as its command-line
        ' argument.
        p = Process.Start("IExplore.exe", e.LinkText)
    End Sub

    Private Sub rtxAbout_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtxAbout.TextChanged

    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sLine As String
        Dim sColor As Color
        Dim sFont As Font
        ' As a Short, the position can reach at most 32767, far beyond the four short lines
        ' written here.
        Dim nStart As Short = 0

        sLine = "This program was developed by" & vbNewLine
        sFont = New Font("Arial", 14, FontStyle.Regular, GraphicsUnit.Point)
        sColor = Color.Blue
        ' An empty selection makes the following Selection settings apply to the text inserted
        ' there. Select, then format, then set SelectedText: any other order formats the wrong
        ' range.
        rtxAbout.Select(nStart, 0)
        ' The 15-pixel indent is set only for this first insertion.
        rtxAbout.SelectionIndent = 15
        rtxAbout.SelectionFont = sFont
        rtxAbout.SelectionColor = sColor
        rtxAbout.SelectedText = sLine
        ' The caret now stands at the end of the inserted line, where the next line goes. It is
        ' read back, because the RichTextBox stores vbNewLine as one character on Windows and as
        ' two under Mono.
        nStart = rtxAbout.SelectionStart

        sLine = "J. Doe" & vbNewLine
        sFont = New Font("microsoft sans serif", 14, FontStyle.Regular, GraphicsUnit.Point)
        sColor = Color.Green
        rtxAbout.Select(nStart, 0)
        rtxAbout.SelectionFont = sFont
        rtxAbout.SelectionColor = sColor
        rtxAbout.SelectedText = sLine
        nStart = rtxAbout.SelectionStart

        ' Both contact lines use bold 12-point Courier New and differ only in colour.
        sLine = "Website: http://jdoe.example" & vbNewLine
        sFont = New Font("courier new", 12, FontStyle.Bold, GraphicsUnit.Point)
        sColor = Color.SeaGreen
        rtxAbout.Select(nStart, 0)
        rtxAbout.SelectionFont = sFont
        rtxAbout.SelectionColor = sColor
        rtxAbout.SelectedText = sLine
        nStart = rtxAbout.SelectionStart

        sLine = "E-mail: jdoe@jdoe.example" & vbNewLine
        sFont = New Font("courier new", 12, FontStyle.Bold, GraphicsUnit.Point)
        sColor = Color.Blue
        rtxAbout.Select(nStart, 0)
        rtxAbout.SelectionFont = sFont
        rtxAbout.SelectionColor = sColor
        rtxAbout.SelectedText = sLine
        nStart = rtxAbout.SelectionStart

    End Sub
End Class
