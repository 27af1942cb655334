' Runs a help window whose side buttons switch one visible page among several overlapping text
' panels and an embedded browser. Other buttons close the window or offer the latest download. All
' seven buttons share one click handler, which finds out which button fired from the digit at the
' end of its name. Loading the form fills the introduction text box, and three labels open web or
' mail addresses through the shared WebEmailOpen helper.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmHelpThem
    Inherits System.Windows.Forms.Form

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdHelp_0.Click, _cmdHelp_1.Click, _cmdHelp_2.Click, _cmdHelp_3.Click, _cmdHelp_4.Click, _cmdHelp_5.Click, _cmdHelp_6.Click
        ' The button index is the single character at position 9 of the control's name. For
        ' _cmdHelp_4, the characters _cmdHelp_ fill positions 0 to 8, so Chars(9) is "4" and Index
        ' becomes 4. A button numbered 10 or higher would give only its first digit.
        Dim Index As Short = CShort(CType(eventSender, System.Windows.Forms.Control).Name.Chars(9).ToString())

        ' Every page panel and the browser share one spot and overlap, so all are hidden first and
        ' exactly one is shown below; the update button leaves the current page showing.
        If Index <> 6 Then
            _fraHelp_0.Visible = False
            _fraHelp_1.Visible = False
            _fraHelp_2.Visible = False
            _fraHelp_3.Visible = False
            _fraHelp_4.Visible = False
            WebBrowser1.Visible = False
        End If

        Select Case Index
            Case 0
                _fraHelp_0.Visible = True

            Case 1
                WebBrowser1.Visible = True
                ' The page is loaded from BasicUse.html in the bin folder under the application's
                ' directory. Navigate's second argument, False, keeps the page in this control
                ' instead of opening a new window.
                WebBrowser1.Navigate(My.Application.Info.DirectoryPath & "\bin\BasicUse.html", False)
                ' With no browser engine (as under Mono) the page stays blank, so the same steps
                ' show in the text panel instead.
                If WebBrowser1.ReadyState = WebBrowserReadyState.Uninitialized Then
                    WebBrowser1.Visible = False
                    _fraHelp_1.Visible = True
                End If

            Case 2
                _fraHelp_2.Visible = True

            Case 3
                _fraHelp_3.Visible = True

            Case 4
                _fraHelp_4.Visible = True

            Case 5
                ' The shared flag is cleared before Close so that it already reads False once the
                ' form is gone. The panels hidden above do not matter here because the whole form
                ' closes.
                blnHelpOpen = False
                Me.Close()

            Case 6
                Dim result As MsgBoxResult
                ' Each Chr(13) & Chr(10) pair breaks the prompt onto a new line. The Question and
                ' YesNo styles are added into one style value, so the box shows a question icon
                ' with Yes and No buttons.
                result = MsgBox("Would you like to download the latest version of Retro Reader from the internet?" & Chr(13) & Chr(10) & "The latest version may include new features, enhancements and bug fixes to the program." & Chr(13) & Chr(10) & "When your browser opens just click on the link marked, 'Download the program'.", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), "Update Retro Reader?")
                If result = MsgBoxResult.Yes Then
                    ' The download page opens only when Yes is chosen; answering No leaves the
                    ' window and the current page as they were.
                    WebEmailOpen("http://downloads.publisher.example/downloads.html")
                End If
        End Select

    End Sub

    Private Sub frmHelpThem_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        ' The introduction is built from three string pieces appended in order. The pieces split
        ' mid-sentence: the second ends with "with any", so the third must keep its leading space.
        ' Each doubled Chr(13) & Chr(10) gives a blank line between paragraphs.
        tbIntroduction.Text = "The RetroReader program was created at the request of a friend who wanted to be able to print out books (that he had downloaded from the internet) in a form that could be bound into an actual book. Extra features were added like an interface that looks like an actual book with page 1 facing page 2 and a bookmark in the middle and text to speech so the program can read the books aloud. All of your books will be stored in one convenient place and they can easily be organized into groups. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "There are thousands of books available on the internet as text files. Those books are in the public domain and there is nothing wrong with printing them out and binding them back into actual books. The web site www.gutenberg.org has some 75,000+ books available for download "
        Dim t As String
        t = "and there are many other sites as well." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
            "I personally am a 'book lover' and there is something pleasing about an actual book that, I feel, is lost, when the reader has to 'scroll' down to read rather than, more naturally, flip the pages of a book. RetroReader presents books in this more natural and holistic form, rather than as gigantic scrolling text files. With the added feature of text to speech you can even have the program read to you (or your kids) any of those thousands of free books we were just talking about." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
            "If you have ever tried to print out a book for binding with any"
        ' Appending to the text already in the box keeps the first piece, so these appends must
        ' run after the first assignment.
        tbIntroduction.Text = tbIntroduction.Text & t

        t = " program, such as Microsoft Word, you will have found that the program creates 'booklets', that is, a stack of pages that are to be stapled in the middle and then folded over. That's all well and good for twenty pages or so but if you are trying to print out Marcus Aurelius ' Meditations you'll find that it is somewhat difficult to fold a stack of seventy some pages in half." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
            "A book, on the other hand is created by folding each of a set of pages in half. Stacking the folded pages and then placing the stack in a press or vise and applying a fixative to the folded edge of the stack. After that a cover is glued on and, voila, you have a book. Most programs won't collate the pages properly to do this, or if they will you may find that you need therapy by the time you get it set up right." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
            "RetroReader prints out bindable books at the touch of a button." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
            "Printing out a book for binding requires Microsoft Word 2000 or greater be installed on the machine where RetroReader is installed."
        tbIntroduction.Text = tbIntroduction.Text & t

    End Sub

    Private Sub _lblAboutUs_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _lblAboutUs_0.Click
        ' Each About Us label hands one fixed address to WebEmailOpen and does nothing else.
        WebEmailOpen("http://www.bookshelf.example/")
    End Sub

    Private Sub _lblAboutUs_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _lblAboutUs_1.Click
        ' A mailto address goes through the same helper as the web links, so WebEmailOpen serves
        ' both web pages and mail.
        WebEmailOpen("mailto:customerservice@publisher.example")
    End Sub

    Private Sub _lblAboutUs_02_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _lblAboutUs_2.Click
        WebEmailOpen("http://www.publisher.example/")
    End Sub

End Class
