Imports System.IO
Imports System.Text

''' <summary>The rules, branches and error paths that the jobs rest on, grouped by job.</summary>
Public Class RuleTests
    Implements IDisposable

    ''' <summary>
    ''' The ini is removed so that settings written by one test do not reach the next.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose

        File.Delete(Ini)

    End Sub

    <Fact>
    Public Sub LeavingTheWindowDropsTheForcedFade()

        Using F = Open()
            Dim Fade = Ctl(Of Button)(F, "Button9")
            Fade.PerformClick()
            ' Leaving the window ends the forced fade, which shows as the button losing its
            ' highlight.
            Cursor.Position = New Point(1250, 1000)
            Pump(300)
            Assert.Equal(F.BackColor, Fade.BackColor)
            ' Coming back then gives full opacity, since nothing forces the fade any more.
            Cursor.Position = New Point(300, 300)
            Pump(300)
            Assert.Equal(1.0, F.Opacity)
        End Using

    End Sub

    <Fact>
    Public Sub OpacityPairIsKeptApartWhenABarIsLeft()

        Using F = Open()
            Dim Hidden = Ctl(Of TrackBar)(F, "TrackBar1")
            Dim Shown = Ctl(Of TrackBar)(F, "TrackBar2")
            Press(F, "Button3")
            Shown.Value = 80
            ' A hidden value of 90, above the shown 80, is pulled down to 75, five below the shown
            ' value.
            Hidden.Value = 90
            Raise(Hidden, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(75, Hidden.Value)
            Press(F, "Button8")
            ' A shown value of 70, under the hidden 75, is pushed up to 80, five above the hidden
            ' value.
            Shown.Value = 70
            Raise(Shown, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(80, Shown.Value)

            ' Below 0 the bar refuses the value and both stay as they are.
            Shown.Value = 3
            Hidden.Value = 3
            Raise(Hidden, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(3, Hidden.Value)
            Assert.Equal(3, Shown.Value)
        End Using

    End Sub

    <Fact>
    Public Sub IniWithUnknownAndMissingKeysFallsBackToDefaults()

        ' The ini mixes several cases: an unknown key, a line without a tab, a MinOpacity line
        ' with an extra field, a MaxOpacity value, a lock with only AncX, and an unknown encoding.
        File.WriteAllText(Ini, Join({"Bogus" & vbTab & "1", "no tab here", "MinOpacity" & vbTab & "90" & vbTab & "extra", "MaxOpacity" & vbTab & "50",
                                     "Location" & vbTab & "on", "AncX" & vbTab & "40", "Code" & vbTab & "EUC"}, vbCrLf))

        Using F = Open()
            ' Both bars are expected to keep their defaults of 20 and 100 despite the opacity
            ' lines.
            Assert.Equal(20, Ctl(Of TrackBar)(F, "TrackBar1").Value)
            Assert.Equal(100, Ctl(Of TrackBar)(F, "TrackBar2").Value)
            Assert.True(Item(F, "ウィンドウ位置ロック").Checked)
            ' The lock is taken and X comes from AncX 40, while the other bounds are expected as
            ' 0, 150 and 100.
            Assert.Equal(New Rectangle(40, 0, 150, 100), F.Bounds)
            Assert.False(F.TopMost)
            Assert.True(Item(F, "ライトモード").Checked)
            Assert.Equal("CRLF", Ctl(Of Button)(F, "Button6").Text)
            ' The unknown encoding EUC leaves UTF-8, and the keys that are absent leave CRLF,
            ' light mode, no TopMost and the default font.
            Assert.Equal("UTF-8", Ctl(Of Button)(F, "Button7").Text)
            Assert.Equal(9.75F, Memo(F).Font.Size)
        End Using

    End Sub

    <Fact>
    Public Sub LineEndingAndEncodingButtonsCycle()

        Using F = Open()
            ' From the default CRLF, Button6 steps through CR, LF and back to CRLF, and each time
            ' the menu item with the same caption is checked.
            For Each Ending In {"CR", "LF", "CRLF"}
                Press(F, "Button6")
                Assert.Equal(Ending, Ctl(Of Button)(F, "Button6").Text)
                Assert.True(Item(F, Ending).Checked)
            Next

            ' From the default UTF-8, Button7 goes to S-JIS and then back.
            For Each Code In {"S-JIS", "UTF-8"}
                Press(F, "Button7")
                Assert.Equal(Code, Ctl(Of Button)(F, "Button7").Text)
                Assert.True(Item(F, Code).Checked)
            Next
        End Using

    End Sub

    <Fact>
    Public Sub SaveWithoutAFileActsAsSaveAsOfferingATextFile()

        Dim P = TempFile(Nothing)
        Dim Offered As String = Nothing

        Using F = Open()
            Memo(F).Text = "memo"
            Answer(Sub(D)
                       ' The file name box and the filter are read together into one string,
                       ' joined by a space.
                       Offered = FileBox(D).Text & " " & D.Controls.OfType(Of ComboBox)().First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDownList).Text
                       PickFile(D, P)
                   End Sub)
            Item(F, "上書き保存").PerformClick()
            ' A memo without a file is offered the name スケルメモ and the text file filter.
            Assert.Equal("スケルメモ テキストファイル(*.txt)", Offered)
            Assert.Equal("memo", File.ReadAllText(P))
        End Using

    End Sub

    ''' <summary>Closes with ✕, giving Reply to any prompt; returns how many prompts there were.</summary>
    Private Shared Function CloseAnswering(F As Form, Reply As String) As Integer

        ' Each dialog the timer finds is counted and answered with Reply.
        Dim Asked As Integer = 0
        Dim T = Answer(Sub(D)
                           Asked += 1
                           Click(D, Reply)
                       End Sub)
        Press(F, "Button1")
        ' The pump gives any prompt time to be answered. The timer is then disposed so it cannot
        ' answer a dialog of a later step.
        Pump(300)
        T.Dispose()
        Return Asked

    End Function

    <Fact>
    Public Sub NewMemoAsksOnCloseOnlyWhenItHasText()

        Using F = Open()
            ' An empty new memo closes without a prompt.
            Assert.Equal(0, CloseAnswering(F, "No"))
            Assert.True(F.IsDisposed)
        End Using

        Using F = Open()
            Memo(F).Text = "unsaved"
            ' With text there is one prompt, and No closes the form without saving.
            Assert.Equal(1, CloseAnswering(F, "No"))
            Assert.True(F.IsDisposed)
        End Using

    End Sub

    <Fact>
    Public Sub OpenFileAsksOnCloseOnlyWhenChanged()

        Dim P = TempFile(Encoding.UTF8.GetBytes("a" & vbLf & "b"))

        ' Other line endings alone are no change.
        Using F = Open()
            ' The file uses LF but shows CRLF, and closing asks nothing.
            Drop(F, P)
            Assert.Equal(0, CloseAnswering(F, "Yes"))
        End Using

        Using F = Open()
            Drop(F, P)
            Memo(F).AppendText("c")
            Assert.Equal(1, CloseAnswering(F, "Yes"))
            ' Yes saves with the memo's CRLF breaks, the default line ending.
            Assert.Equal("a" & vbCrLf & "bc", File.ReadAllText(P))
        End Using

        ' An unchanged file is re-read in the chosen encoding.
        Using F = Open()
            ' S-JIS is chosen before the drop, so the Shift_JIS file is read as written and
            ' closing finds no change.
            Item(F, "S-JIS").PerformClick()
            Drop(F, TempFile(SJIS.GetBytes("日本語")))
            Assert.Equal(0, CloseAnswering(F, "No"))
        End Using

    End Sub

End Class
