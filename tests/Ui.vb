Imports System.IO
Imports System.Reflection

''' <summary>
''' Drives Form1 as a user would: shows it, pumps its messages, finds its controls and menu items
''' by name or caption, answers the dialogs it opens and sends real input through xdotool.
''' </summary>
Module Ui

    Public ReadOnly Ini As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "part.ini")
    Public ReadOnly SJIS As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")

    Public Function Open() As Form1

        Cursor.Position = New Point(300, 300)
        Dim F As New Form1
        F.Show()
        Pump(200)
        Return F

    End Function

    Public Sub Pump(ms As Integer)

        Dim Watch = Stopwatch.StartNew()

        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Watch.ElapsedMilliseconds < ms

    End Sub

    Public Function Ctl(Of T As Control)(F As Form, Name As String) As T

        Return DirectCast(F.Controls.Find(Name, True)(0), T)

    End Function

    Public Function Memo(F As Form) As TextBox

        Return Ctl(Of TextBox)(F, "TextBox1")

    End Function

    Public Sub Press(F As Form, Name As String)

        Ctl(Of Button)(F, Name).PerformClick()

    End Sub

    ''' <summary>The item with this caption in the form's menu bar, at any depth.</summary>
    Public Function Item(F As Form, Caption As String) As ToolStripMenuItem

        Dim Found As ToolStripMenuItem = Nothing
        Dim Walk As Action(Of ToolStripItemCollection) = Sub(Items)
                                                             For Each I In Items.OfType(Of ToolStripMenuItem)()
                                                                 If I.Text = Caption Then Found = I
                                                                 Walk(I.DropDownItems)
                                                             Next
                                                         End Sub
        Walk(Ctl(Of MenuStrip)(F, "MenuStrip1").Items)
        Return Found

    End Function

    ''' <summary>Raises a control's own event through its protected On... method.</summary>
    Public Sub Raise(C As Control, Name As String, E As EventArgs)

        GetType(Control).GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(C, {E})

    End Sub

    ''' <summary>Runs xdotool on the display while the form keeps pumping.</summary>
    Public Sub Xdo(Args As String)

        Dim P = Process.Start(New ProcessStartInfo("xdotool", Args) With {.UseShellExecute = False, .RedirectStandardOutput = True})

        Do
            Pump(50)
        Loop Until P.HasExited

        Pump(100)

    End Sub

    ''' <summary>
    ''' When a dialog (a form other than Form1) opens, hands it to Act; under Mono the file, font and
    ''' message dialogs are ordinary forms.
    ''' </summary>
    Public Function Answer(Act As Action(Of Form)) As Timer

        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               Dim D = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(X) X.Modal AndAlso X.Visible)
                               If D Is Nothing Then Return
                               T.Dispose()
                               Act(D)
                           End Sub
        T.Start()
        Return T

    End Function

    Public Sub Click(D As Form, Caption As String)

        D.Controls.OfType(Of Button)().First(Function(B) B.Text = Caption).PerformClick()

    End Sub

    ''' <summary>Types a full path as the file name of a file dialog and confirms it.</summary>
    Public Sub PickFile(D As Form, FileName As String)

        FileBox(D).Text = FileName
        D.Controls.OfType(Of Button)().First(Function(B) B.Text = "Open" OrElse B.Text = "Save").PerformClick()

    End Sub

    Public Function FileBox(D As Form) As ComboBox

        Return D.Controls.OfType(Of ComboBox)().First(Function(C) C.GetType() Is GetType(ComboBox) AndAlso C.DropDownStyle = ComboBoxStyle.DropDown)

    End Function

    Public Function TempFile(Content As Byte(), Optional Ext As String = ".txt") As String

        Dim P As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & Ext)
        If Content IsNot Nothing Then File.WriteAllBytes(P, Content)
        Return P

    End Function

    Public Function Drop(F As Form, ParamArray Files() As String) As DragEventArgs

        Dim E As New DragEventArgs(New DataObject(DataFormats.FileDrop, Files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        Raise(Memo(F), "OnDragEnter", E)
        Raise(Memo(F), "OnDragDrop", E)
        Return E

    End Function

End Module
