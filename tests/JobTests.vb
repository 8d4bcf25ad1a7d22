Imports System.IO
Imports System.Text

''' <summary>One test for each job of the memo, in the order of the jobs list.</summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' Remembering writes part.ini and later tests read it at Open, so the file is removed after
    ''' each test to keep settings from leaking into the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose

        File.Delete(Ini)

    End Sub

    <Fact>
    Public Sub Job01_StartsBesideTheCursorAndWithTheFileOfItsArgument()

        ' The button bounds are taken from an in-process form, so the clicks below can aim at the
        ' same buttons in the window of the separately started program.
        Dim Close, Copy As Rectangle

        Using F = Open()
            ' Open puts the cursor at (300, 300), so the form is expected 20 pixels up and to the
            ' left of it, at (280, 280).
            Assert.Equal(New Point(280, 280), F.Location)
            Assert.Equal("part", F.Text)
            Assert.Equal("スケルメモ", Ctl(Of GroupBox)(F, "GroupBox1").Text)
            Close = Ctl(Of Button)(F, "Button1").Bounds
            Copy = Ctl(Of Button)(F, "Button4").Bounds
        End Using

        ' The file is read in the remembered encoding, so it shows as written and ✕ finds it unchanged.
        File.WriteAllText(Ini, "Code" & vbTab & "S-JIS")
        Dim Memo = TempFile(SJIS.GetBytes("日本語" & vbCr & "メモ" & vbLf & "終"))
        Dim Name = Path.GetFileNameWithoutExtension(Memo)
        Dim Exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "part.exe")
        ' The current process's own executable hosts part.exe, and the memo path is its argument.
        ' Each path is quoted so that a path with spaces stays one argument.
        Dim Run = Process.Start(New ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName, """" & Exe & """ """ & Memo & """") With {.UseShellExecute = False})

        ' The window carries the file's name; its ✕ closes it and ends the program.
        Xdo("search --sync --name ^" & Name & "$")
        ' Each click lands 10 pixels inside a button: the window origin (280, 280) plus the
        ' button's offset. This relies on the started window opening at the same spot as the
        ' in-process one.
        Xdo("mousemove " & (280 + Copy.X + 10) & " " & (280 + Copy.Y + 10) & " click 1")
        Dim Copied = Clipboard.GetText()
        Xdo("mousemove " & (280 + Close.X + 10) & " " & (280 + Close.Y + 10) & " click 1")
        ' The program gets up to 10 seconds to end after ✕. A hung process is killed so that it
        ' does not outlive the test.
        Dim Ended = Run.WaitForExit(10000)
        If Not Ended Then Run.Kill()
        ' The file's CR and LF breaks both come back as CRLF, the default line ending, so the
        ' copied text shows the breaks normalised.
        Assert.Equal("日本語" & vbCrLf & "メモ" & vbCrLf & "終", Copied)
        Assert.True(Ended)

    End Sub

    <Fact>
    Public Sub Job02_FadesAwayFromTheCursorAndShowsUnderIt()

        Using F = Open()
            ' (1250, 1000) is a point off the window. After 2.5 seconds the opacity should have
            ' settled near the default hidden opacity of 20, hence the range 0.14 to 0.21.
            Cursor.Position = New Point(1250, 1000)
            Pump(2500)
            Assert.InRange(F.Opacity, 0.14, 0.21)
            ' Back over the window, the form returns to full opacity within 300 ms.
            Cursor.Position = New Point(300, 300)
            Pump(300)
            Assert.Equal(1.0, F.Opacity)
        End Using

    End Sub

    <Fact>
    Public Sub Job03_SkeruButtonFadesUnderTheCursorUntilTheMouseMoves()

        Using F = Open()
            Dim Fade = Ctl(Of Button)(F, "Button9")
            ' The point (3, 150) lies inside the form. The 100 ms pump lets the form see the
            ' cursor there before the fade is forced.
            Cursor.Position = F.PointToScreen(New Point(3, 150))
            Pump(100)
            Fade.PerformClick()
            ' Yellow marks the forced fade, which lowers the opacity even though the cursor stays
            ' over the window.
            Assert.Equal(Color.Yellow, Fade.BackColor)
            Pump(2500)
            Assert.InRange(F.Opacity, 0.14, 0.21)
            ' A 10-pixel move inside the window is enough to end the forced fade, restoring the
            ' button colour and full opacity.
            Cursor.Position = F.PointToScreen(New Point(3, 160))
            Pump(300)
            Assert.Equal(F.BackColor, Fade.BackColor)
            Assert.Equal(1.0, F.Opacity)
        End Using

    End Sub

    <Fact>
    Public Sub Job03_CtrlSpaceInTheMemoFadesUntilTheMouseMoves()

        Using F = Open()
            Dim Fade = Ctl(Of Button)(F, "Button9")
            Cursor.Position = F.PointToScreen(New Point(3, 150))
            Pump(100)
            F.Activate()
            Memo(F).Focus()
            ' The keys go through xdotool so that they reach the focused memo as real input. The
            ' memo staying empty shows that the space is not typed.
            Xdo("key ctrl+space")
            Assert.Equal(Color.Yellow, Fade.BackColor)
            Assert.Equal("", Memo(F).Text)
            Cursor.Position = F.PointToScreen(New Point(3, 160))
            Pump(200)
            Assert.Equal(F.BackColor, Fade.BackColor)
        End Using

    End Sub

    <Fact>
    Public Sub Job04_OpacityBarsShowAndSetTheOpacities()

        Using F = Open()
            Dim Hidden = Ctl(Of TrackBar)(F, "TrackBar1")
            Dim Shown = Ctl(Of TrackBar)(F, "TrackBar2")
            ' Button3 shows the hidden-opacity bar and Button8 shows the shown-opacity bar; moving
            ' the mouse off a bar hides it again.
            Press(F, "Button3")
            Assert.True(Hidden.Visible)
            Hidden.Value = 40
            Raise(Hidden, "OnMouseLeave", EventArgs.Empty)
            Assert.False(Hidden.Visible)
            Press(F, "Button8")
            Assert.True(Shown.Visible)
            Shown.Value = 70
            Raise(Shown, "OnMouseLeave", EventArgs.Empty)
            Assert.False(Shown.Visible)
            Pump(300)
            ' With the cursor over the window, the shown value of 70 applies, compared to two
            ' decimal places.
            Assert.Equal(0.7, F.Opacity, 2)
            Cursor.Position = New Point(1250, 1000)
            Pump(1200)
            ' Away from the window, the opacity heads for the hidden value of 40, so after 1.2
            ' seconds it is expected between 0.35 and 0.4.
            Assert.InRange(F.Opacity, 0.35, 0.4)
        End Using

    End Sub

    <Fact>
    Public Sub Job05_TemaeButtonAndMenuKeepTheWindowOnTop()

        Using F = Open()
            Dim Temae = Ctl(Of Button)(F, "Button2")
            ' Button2 and the two menu items stay in step: each way of switching sets TopMost, the
            ' button colour and which item is checked.
            Press(F, "Button2")
            Assert.True(F.TopMost)
            Assert.Equal(Color.Yellow, Temae.BackColor)
            Assert.True(Item(F, "手前表示‐ON").Checked)
            Assert.False(Item(F, "手前表示‐OFF").Checked)
            Item(F, "手前表示‐OFF").PerformClick()
            Assert.False(F.TopMost)
            Assert.Equal(F.BackColor, Temae.BackColor)
            Assert.True(Item(F, "手前表示‐OFF").Checked)
            Item(F, "手前表示‐ON").PerformClick()
            Assert.True(F.TopMost)
        End Using

    End Sub

    <Fact>
    Public Sub Job06_DarkModeFromTheMenuKeepsTheFadeAndDoubleClickSwitchesBack()

        Using F = Open()
            Dim Fade = Ctl(Of Button)(F, "Button9")
            ' The fade is forced first so the test can see that dark mode keeps it. In dark mode
            ' the forced fade shows as DarkCyan instead of yellow.
            Fade.PerformClick()
            Item(F, "ダークモード").PerformClick()
            Assert.Equal(SystemColors.WindowFrame, F.BackColor)
            Assert.Equal(Color.FromArgb(64, 64, 64), Memo(F).BackColor)
            Assert.True(Item(F, "ダークモード").Checked)
            Assert.False(Item(F, "ライトモード").Checked)
            Assert.Equal(Color.DarkCyan, Fade.BackColor)
            ' A left double-click on the form at (3, 150) switches back to light mode.
            Raise(F, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 3, 150, 0))
            Assert.Equal(SystemColors.Control, F.BackColor)
            Assert.Equal(SystemColors.Window, Memo(F).BackColor)
            Assert.True(Item(F, "ライトモード").Checked)
        End Using

    End Sub

    <Fact>
    Public Sub Job07_DragsByFrameAndCaptionAndHitTestsItsEdges()

        Using F = Open()
            Dim At = F.Location
            ' A frame drag pressed at (3, 150) and moved to (33, 170) shifts the form by (30, 20).
            Raise(F, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 3, 150, 0))
            Raise(F, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 33, 170, 0))
            Assert.Equal(New Point(At.X + 30, At.Y + 20), F.Location)
            Dim Caption = Ctl(Of GroupBox)(F, "GroupBox1")
            ' The caption drag moves by the offset from its press point: pressed at (60, 5) and
            ' moved to (50, 15) gives (-10, +10). From (At + 30, At + 20) the form therefore ends
            ' at (At + 20, At + 30).
            Raise(Caption, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 60, 5, 0))
            Raise(Caption, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 50, 15, 0))
            Assert.Equal(New Point(At.X + 20, At.Y + 30), F.Location)

            ' The results are the standard WM_NCHITTEST codes: 0x11 bottom-right, 0xD top-left,
            ' 0xA left and 0xF bottom. Each is probed 2 pixels inside its edge.
            Assert.Equal(&H11, HitTest(F, F.Right - 2, F.Bottom - 2))
            Assert.Equal(&HD, HitTest(F, F.Left + 2, F.Top + 2))
            Assert.Equal(&HA, HitTest(F, F.Left + 2, F.Top + 150))
            Assert.Equal(&HF, HitTest(F, F.Left + 150, F.Bottom - 2))
            ' The centre must give none of the border codes from 0xA to 0x11, so a press there is
            ' not taken as a resize.
            Assert.NotInRange(HitTest(F, F.Left + 150, F.Top + 150), &HA, &H11)
        End Using

    End Sub

    Private Shared Function HitTest(F As Form, X As Integer, Y As Integer) As Integer

        ' 0x84 is WM_NCHITTEST. Its lParam holds the screen point, with Y in the high 16 bits and
        ' X in the low 16 bits.
        Dim Args() As Object = {Message.Create(F.Handle, &H84, IntPtr.Zero, New IntPtr((Y << 16) Or X))}
        ' WndProc is protected and takes the Message by reference. Reflection therefore writes the
        ' changed Message back into Args, and the result is read from there.
        GetType(Form1).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(F, Args)
        Return CType(Args(0), Message).Result.ToInt32()

    End Function

    <Fact>
    Public Sub Job08_LockedPositionIsRestoredAtTheNextStart()

        Using F = Open()
            ' The lock button stays hidden until the remember option is turned on.
            Assert.False(Ctl(Of Button)(F, "Button10").Visible)
            Item(F, "記憶").PerformClick()
            Dim Lock = Ctl(Of Button)(F, "Button10")
            Assert.True(Lock.Visible)
            Lock.PerformClick()
            Assert.True(Item(F, "ウィンドウ位置ロック").Checked)
            Assert.Equal(Color.Yellow, Lock.BackColor)
            ' The bounds are set after locking and the form is closed with Button1, so the locked
            ' position is what gets remembered.
            F.Bounds = New Rectangle(50, 60, 300, 200)
            Press(F, "Button1")
        End Using

        Using F = Open()
            ' The second Open reads the part.ini left by the first form and restores its bounds
            ' and its lock.
            Assert.Equal(New Rectangle(50, 60, 300, 200), F.Bounds)
            Assert.True(Item(F, "ウィンドウ位置ロック").Checked)
        End Using

    End Sub

    <Fact>
    Public Sub Job09_RememberWritesTheIniReadsItBackAndDeletesIt()

        Using F = Open()
            Item(F, "記憶").PerformClick()
            ' The text is split on CRLF only, so a count of 13 shows one key per line with CRLF
            ' between them.
            Dim Lines = File.ReadAllText(Ini).Split({vbCrLf}, StringSplitOptions.None)
            Assert.Equal(13, Lines.Length)
            Assert.Equal("MinOpacity" & vbTab & "20", Lines(0))
            Assert.Equal("Code" & vbTab & "UTF-8", Lines(12))
            ' A second click on 記憶 turns remembering off and removes the file.
            Item(F, "記憶").PerformClick()
            Assert.False(File.Exists(Ini))
        End Using

        File.WriteAllText(Ini, Join({"MinOpacity" & vbTab & "30", "MaxOpacity" & vbTab & "80", "TopMost" & vbTab & "ON", "Dark" & vbTab & "ON",
                                     "FontSize" & vbTab & "12", "Kaigyou" & vbTab & "LF", "Code" & vbTab & "S-JIS"}, vbCrLf))

        Using F = Open()
            ' The ini's presence alone shows as 記憶 being checked, and each of the seven written
            ' keys is expected to take effect.
            Assert.True(Item(F, "記憶").Checked)
            Assert.Equal(30, Ctl(Of TrackBar)(F, "TrackBar1").Value)
            Assert.Equal(80, Ctl(Of TrackBar)(F, "TrackBar2").Value)
            Assert.True(F.TopMost)
            Assert.True(Item(F, "ダークモード").Checked)
            Assert.Equal(12, Memo(F).Font.Size)
            Assert.Equal("LF", Ctl(Of Button)(F, "Button6").Text)
            Assert.Equal("S-JIS", Ctl(Of Button)(F, "Button7").Text)
            ' Button7 switches the encoding to UTF-8, and closing with Button1 writes the ini
            ' again; the check after the Using reads that new file.
            Press(F, "Button7")
            Press(F, "Button1")
        End Using

        Assert.Contains("Code" & vbTab & "UTF-8", File.ReadAllText(Ini))

    End Sub

    <Fact>
    Public Sub Job10_ResetPutsTheDefaultsBack()

        Using F = Open()
            ' Every option is first moved off its default, so the reset has something to undo for
            ' each one.
            Item(F, "ウィンドウ位置ロック").PerformClick()
            Item(F, "ダークモード").PerformClick()
            Item(F, "手前表示‐ON").PerformClick()
            Ctl(Of TrackBar)(F, "TrackBar1").Value = 10
            Ctl(Of TrackBar)(F, "TrackBar2").Value = 60
            Item(F, "LF").PerformClick()
            Item(F, "S-JIS").PerformClick()
            Memo(F).Font = New Font(Memo(F).Font.FontFamily, 15)

            Item(F, "デフォルトに戻す").PerformClick()
            Assert.False(Item(F, "ウィンドウ位置ロック").Checked)
            Assert.True(Item(F, "ライトモード").Checked)
            Assert.False(F.TopMost)
            Assert.Equal(20, Ctl(Of TrackBar)(F, "TrackBar1").Value)
            Assert.Equal(100, Ctl(Of TrackBar)(F, "TrackBar2").Value)
            Assert.Equal("CRLF", Ctl(Of Button)(F, "Button6").Text)
            Assert.Equal("UTF-8", Ctl(Of Button)(F, "Button7").Text)
            ' 9.75 points is the memo font's default size.
            Assert.Equal(9.75F, Memo(F).Font.Size)
        End Using

    End Sub

    <Fact>
    Public Sub Job11_FontDialogSetsTheMemoFont()

        Using F = Open()
            ' Answer starts before the menu click because the font dialog is modal: its timer
            ' ticks inside the dialog's message loop and answers it there.
            Answer(Sub(D)
                       ' The sizes list is found as the list box that holds an entry "14", not by
                       ' its name.
                       Dim Sizes = D.Controls.OfType(Of ListBox)().First(Function(L) L.FindStringExact("14") >= 0)
                       Sizes.SelectedIndex = Sizes.FindStringExact("14")
                       Click(D, "OK")
                   End Sub)
            Item(F, "フォント").PerformClick()
            Assert.Equal(14.0F, Memo(F).Font.Size)
        End Using

    End Sub

    <Fact>
    Public Sub Job12_LineEndingFromMenuAndButtonIsUsedByCopy()

        Using F = Open()
            Memo(F).Text = "a" & vbCrLf & "b"
            ' Both the menu item and Button6 set the line ending, which Copy uses when rewriting
            ' the memo's CRLF breaks.
            Item(F, "CR").PerformClick()
            Assert.Equal("CR", Ctl(Of Button)(F, "Button6").Text)
            Assert.True(Item(F, "CR").Checked)
            Assert.False(Item(F, "CRLF").Checked)
            Press(F, "Button4")
            Assert.Equal("a" & vbCr & "b", Clipboard.GetText())
            ' From CR, Button6 moves on to LF.
            Press(F, "Button6")
            Assert.True(Item(F, "LF").Checked)
            Press(F, "Button4")
            Assert.Equal("a" & vbLf & "b", Clipboard.GetText())
        End Using

    End Sub

    <Fact>
    Public Sub Job13_ShiftJisIsReadAndWritten()

        Dim Text = "日本語" & vbCrLf & "メモ"
        Dim P = TempFile(SJIS.GetBytes(Text))

        Using F = Open()
            ' The encoding is chosen before the drop because the file is read in whichever
            ' encoding is chosen at that moment.
            Item(F, "S-JIS").PerformClick()
            Assert.Equal("S-JIS", Ctl(Of Button)(F, "Button7").Text)
            Assert.False(Item(F, "UTF-8").Checked)
            Drop(F, P)
            Assert.Equal(Text, Memo(F).Text)
            Memo(F).AppendText("!")
            Item(F, "上書き保存").PerformClick()
            ' Saving must write exactly the Shift_JIS bytes of the text, so the byte arrays are
            ' compared one for one.
            Assert.Equal(SJIS.GetBytes(Text & "!"), File.ReadAllBytes(P))
        End Using

    End Sub

    <Fact>
    Public Sub Job14_OpenNormalisesLineBreaksAndNamesTheCaption()

        Dim P = TempFile(Encoding.UTF8.GetBytes("a" & vbCr & "b" & vbLf & "c" & vbCrLf & "d"))

        Using F = Open()
            Answer(Sub(D) PickFile(D, P))
            Item(F, "開く").PerformClick()
            ' The CR, LF and CRLF breaks all become CRLF in the memo.
            Assert.Equal("a" & vbCrLf & "b" & vbCrLf & "c" & vbCrLf & "d", Memo(F).Text)
            Assert.Equal(Path.GetFileNameWithoutExtension(P), Ctl(Of GroupBox)(F, "GroupBox1").Text)
        End Using

    End Sub

    <Fact>
    Public Sub Job15_SaveWritesTheFileAndSaveAsOffersItsExtension()

        Dim P = TempFile(Encoding.UTF8.GetBytes("a" & vbCrLf & "b"), ".md")
        ' With Nothing as content the path is only named, not created, so the save dialog gets a
        ' file that does not exist yet.
        Dim Copy = TempFile(Nothing, ".md")
        Dim Offered As String = Nothing

        Using F = Open()
            Drop(F, P)
            Item(F, "LF").PerformClick()
            ' The file was written with CRLF; after LF is chosen, saving writes LF breaks.
            Item(F, "上書き保存").PerformClick()
            Assert.Equal(Encoding.UTF8.GetBytes("a" & vbLf & "b"), File.ReadAllBytes(P))

            Answer(Sub(D)
                       ' The save dialog's filter list is its drop-down-list combo box, and its
                       ' shown text is the filter on offer.
                       Offered = D.Controls.OfType(Of ComboBox)().First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDownList).Text
                       PickFile(D, Copy)
                   End Sub)
            Item(F, "名前を付けて保存").PerformClick()
            Assert.Equal("現在の拡張子(*.md)", Offered)
            Assert.Equal(Encoding.UTF8.GetBytes("a" & vbLf & "b"), File.ReadAllBytes(Copy))

            ' The memo is now the new file.
            Assert.Equal(Path.GetFileNameWithoutExtension(Copy), Ctl(Of GroupBox)(F, "GroupBox1").Text)
            Memo(F).AppendText("c")
            Item(F, "上書き保存").PerformClick()
            Assert.Equal(Encoding.UTF8.GetBytes("a" & vbLf & "bc"), File.ReadAllBytes(Copy))
            ' The save after Save As goes to the new file and leaves the first file as it was.
            Assert.Equal(Encoding.UTF8.GetBytes("a" & vbLf & "b"), File.ReadAllBytes(P))
        End Using

    End Sub

    <Fact>
    Public Sub Job16_DroppedFileOpens()

        Dim First = TempFile(Encoding.UTF8.GetBytes("first"))
        Dim Second = TempFile(Encoding.UTF8.GetBytes("second"))

        Using F = Open()
            ' Two files are dropped, but only the first is opened, and the drag is accepted as a
            ' copy.
            Assert.Equal(DragDropEffects.Copy, Drop(F, First, Second).Effect)
            Assert.Equal("first", Memo(F).Text)
            Assert.Equal(Path.GetFileNameWithoutExtension(First), Ctl(Of GroupBox)(F, "GroupBox1").Text)
        End Using

    End Sub

    <Fact>
    Public Sub Job17_CopyPutsTheMemoOnTheClipboardUnlessEmpty()

        Using F = Open()
            Memo(F).Text = "a" & vbCrLf & "b"
            Press(F, "Button4")
            Assert.Equal("a" & vbCrLf & "b", Clipboard.GetText())
            Memo(F).Text = ""
            ' With an empty memo, Copy leaves the clipboard as it was, still holding the earlier
            ' text.
            Press(F, "Button4")
            Assert.Equal("a" & vbCrLf & "b", Clipboard.GetText())
        End Using

    End Sub

    <Fact>
    Public Sub Job18_ClearEmptiesTheMemo()

        Using F = Open()
            Memo(F).Text = "text"
            Press(F, "Button5")
            Assert.Equal("", Memo(F).Text)
        End Using

    End Sub

    <Fact>
    Public Sub Job19_RightClickMenuEditsTheMemo()

        Using F = Open()
            Dim M = Memo(F)
            Dim Pick = Sub(Caption As String)
                           Dim P = M.PointToScreen(New Point(10, 10))
                           ' Mono's own TextBox menu holds the message loop until it closes; Escape ends it.
                           Dim Shown As Boolean
                           ' The guard fires only once because it disposes itself on its first
                           ' tick.
                           Dim Guard As New Timer With {.Interval = 500}
                           AddHandler Guard.Tick, Sub()
                                                      Guard.Dispose()
                                                      ' Visibility is read while a menu is up. If Form1's
                                                      ' own menu is not the one showing, Escape closes the
                                                      ' other menu so that the assert below can report the
                                                      ' failure.
                                                      Shown = M.ContextMenuStrip.Visible
                                                      If Not Shown Then Process.Start("xdotool", "key Escape")
                                                  End Sub
                           Guard.Start()
                           ' A right click at (10, 10) inside the memo opens its menu.
                           Xdo("mousemove " & P.X & " " & P.Y & " click 3")
                           Pump(500)
                           Assert.True(Shown)
                           M.ContextMenuStrip.Items.OfType(Of ToolStripMenuItem)().First(Function(I) I.Text = Caption).PerformClick()
                       End Sub
            M.Text = "abc def"
            M.Select(0, 0)
            Pick("すべて選択")
            ' Select all covers all 7 characters of "abc def".
            Assert.Equal(7, M.SelectionLength)
            M.Select(0, 3)
            Pick("コピー")
            Assert.Equal("abc", Clipboard.GetText())
            ' Cut takes "abc", still selected after the copy, and leaves " def".
            Pick("切り取り")
            Assert.Equal(" def", M.Text)
            M.Select(4, 0)
            ' Pasting at the end, index 4, gives " defabc"; the undo item then brings back " def".
            Pick("貼り付け")
            Assert.Equal(" defabc", M.Text)
            Pick("元の戻す")
            Assert.Equal(" def", M.Text)
            M.Select(0, 1)
            ' Delete removes the one selected character, the leading space.
            Pick("削除")
            Assert.Equal("def", M.Text)
        End Using

    End Sub

    <Fact>
    Public Sub Job20_CloseOffersToSaveANewMemo()

        Dim P = TempFile(Nothing)

        Using F = Open()
            Memo(F).Text = "new"
            ' The confirm dialog's handler registers a second Answer before clicking Yes, so a
            ' timer is already waiting when the save dialog opens.
            Answer(Sub(D)
                       Assert.Equal("確認", D.Text)
                       Answer(Sub(S) PickFile(S, P))
                       Click(D, "Yes")
                   End Sub)
            Press(F, "Button1")
            ' After Yes and a chosen file, the memo is saved and the form closes.
            Assert.True(F.IsDisposed)
            Assert.Equal("new", File.ReadAllText(P))
        End Using

        ' Cancelling the save dialog keeps the memo open.
        Using F = Open()
            Memo(F).Text = "new"
            Answer(Sub(D)
                       Answer(Sub(S) Click(S, "Cancel"))
                       Click(D, "Yes")
                   End Sub)
            Press(F, "Button1")
            ' Cancelling the save dialog stops the close, so the form stays open.
            Assert.False(F.IsDisposed)
        End Using

    End Sub

    <Fact>
    Public Sub Job21_EnterStartsALineAndASecondWithin50msIsIgnored()

        Using F = Open()
            F.Activate()
            Memo(F).Focus()
            Xdo("type a")
            ' --delay 0 sends the two Returns back to back, well within 50 ms, so only one line
            ' break is taken.
            Xdo("key --delay 0 Return Return")
            Xdo("type b")
            Assert.Equal({"a", "b"}, Memo(F).Lines)
            Xdo("key Return")
            ' A later single Return counts again and adds a third, empty line.
            Assert.Equal(3, Memo(F).Lines.Length)
        End Using

    End Sub

    <Fact>
    Public Sub Job22_ScrollBarsAppearOnlyForTextBeyondTheMemo()

        Using F = Open()
            Dim M = Memo(F)
            Dim Wide = New String("x"c, 300)
            ' 300 characters are wider than the memo and 60 lines are taller; the scroll bars are
            ' expected to follow the text each time it is set.
            Dim Tall = String.Join(vbCrLf, Enumerable.Repeat("x", 60))
            M.Text = Wide
            Assert.Equal(ScrollBars.Horizontal, M.ScrollBars)
            M.Text = Tall
            Assert.Equal(ScrollBars.Vertical, M.ScrollBars)
            M.Text = Wide & vbCrLf & Tall
            Assert.Equal(ScrollBars.Both, M.ScrollBars)
            M.Text = "x"
            ' Short text removes both scroll bars again.
            Assert.Equal(ScrollBars.None, M.ScrollBars)
        End Using

    End Sub

End Class
