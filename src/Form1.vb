' A borderless, semi-transparent memo window. It edits text in TextBox1, opens and saves files
' with a chosen line ending and encoding, fades its opacity on a timer, and can be dragged and
' resized without a frame. Settings can also be kept in an .ini file next to the executable. At
' Load the .ini is read into the index-aligned ConfigList/ConfigData lists and pushed into the
' Tgr*, opacity, Kaigyou and MojiCode properties. Those properties keep their state in the
' controls themselves (menu checks, button colours, button text), and SaveConfig reads them back
' before writing. Text read from any source is normalised to CRLF for the TextBox, and SaveString
' converts it to the chosen break on the way out.
Option Explicit On
Option Infer On

Imports System.IO

Public Class Form1

#Region "Form1_名称変更/Load/Activated"

    ''' <summary>
    ''' Time of the last Enter keypress that was let through; MinValue makes the first Enter always
    ''' pass the 50 ms test.
    ''' </summary>
    Private lastEnterTime As DateTime = DateTime.MinValue

    ''' <summary>
    ''' Full path of the settings file, or "" while settings are not persisted; Load sets it only
    ''' when the file already exists, and turning persistence off clears it.
    ''' </summary>
    Private ConfigPath As String
    ''' <summary>
    ''' Parallel to CnfIniData: the default for CnfKeys(i) is CnfIniData(i), and this order is
    ''' the order of lines in the .ini. A new key needs an entry in both.
    ''' </summary>
    Private CnfKeys() As String = {"MinOpacity", "MaxOpacity", "TopMost", "Location", "AncX", "AncY", "SizeX", "SizeY", "Dark", "Font", "FontSize", "Kaigyou", "Code"}
    ''' <summary>
    ''' Empty anchor and size defaults parse to 0 through Val; Load reads them only when Location is
    ''' ON, and its clamps then turn a width of 0 into 150 and a height of 0 into 100.
    ''' </summary>
    Private CnfIniData() As String = {"20", "100", "OFF", "OFF", "", "", "", "", "OFF", "Yu Gothic UI", "9.75", "CRLF", "UTF-8"}

    ''' <summary>
    ''' Keys and values at the same index belong together; both are rebuilt from CnfKeys and
    ''' CnfIniData at Load and by the restore-defaults menu.
    ''' </summary>
    Private ConfigList As List(Of String)
    Private ConfigData As List(Of String)

    ''' <summary>
    ''' Highlight colour for toggle buttons in their ON state, chosen by TgrDarkMode; TgrFadeOut is
    ''' read by comparing Button9's colour with it.
    ''' </summary>
    Private SelectColor As Color

    ''' <summary>
    ''' Cursor offset inside the form or group box at the left-button press; the MouseMove handlers
    ''' subtract it to get how far to move the window.
    ''' </summary>
    Private GripX As Integer
    Private GripY As Integer

    ''' <summary>
    ''' File behind the current text; "" means a new memo that has never been saved, which changes
    ''' both the close prompt and overwrite save.
    ''' </summary>
    Private CrtFilePath As String

    ''' <summary>
    ''' Recomputes ConfigPath on every call, so it also restores the path after TgrKioku cleared it,
    ''' then copies the live state into ConfigData and rewrites the whole file.
    ''' </summary>
    Private Sub SaveConfig()

        ' "ON"/"OFF" are the exact strings Load compares against when reading the flags back.
        Dim TgrToString = Function(Tgt As Boolean) If(Tgt, "ON", "OFF")
        Dim ProgramDirectory As String = System.AppDomain.CurrentDomain.BaseDirectory
        Dim ThisFile As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        Dim ThisName As String = Path.GetFileNameWithoutExtension(ThisFile)
        ConfigPath = ProgramDirectory & "\" & ThisName & ".ini"

        SetCnfDat("MinOpacity", MinOpacity)
        SetCnfDat("MaxOpacity", MaxOpacity)
        SetCnfDat("TopMost", TgrToString(TgrTopMost))
        SetCnfDat("Location", TgrToString(TgrKotei))
        ' Bounds are saved whether or not Location is ON; Load only applies them when it is.
        SetCnfDat("AncX", Left)
        SetCnfDat("AncY", Top)
        SetCnfDat("SizeX", Width)
        SetCnfDat("SizeY", Height)
        SetCnfDat("Dark", TgrToString(TgrDarkMode))
        SetCnfDat("Font", TextBox1.Font.Name)
        SetCnfDat("FontSize", TextBox1.Font.Size)

        ' Index order must match the Kaigyou property: 0 CRLF, 1 CR, 2 LF.
        Dim Kig() As String = {"CRLF", "CR", "LF"}
        SetCnfDat("Kaigyou", Kig(Kaigyou))

        ' Index order must match the MojiCode property: 0 UTF-8, 1 Shift_JIS.
        Dim CodeNames() As String = {"UTF-8", "S-JIS"}
        SetCnfDat("Code", CodeNames(MojiCode))

        Dim lst As New List(Of String)

        ' One "key<TAB>value" line per entry, in CnfKeys order, which is the format Load splits
        ' on.
        For i As Integer = 0 To ConfigList.Count - 1

            lst.Add(ConfigList(i) & vbTab & ConfigData(i))

        Next

        ' Lines are joined with CRLF and no trailing break, matching Load's split on vbCrLf.
        File.WriteAllText(ConfigPath, Join(lst.ToArray(), vbCrLf))

    End Sub

    ''' <summary>
    ''' Only overwrites existing keys; a key missing from ConfigList is a coding error, so it is
    ''' reported and stops in the debugger instead of being added.
    ''' </summary>
    Private Sub SetCnfDat(Key As String, Var As String)

        Dim idx As Integer = ConfigList.IndexOf(Key)

        If idx = -1 Then

            MsgBox("Error")
            Debugger.Break()
            Return

        End If

        ConfigData(idx) = Var

    End Sub

    ''' <summary>
    ''' Form.TopMost itself holds the state; the setter also paints Button2 and keeps the two menu
    ''' items mutually exclusive. Assigning the current value again just repaints with the current
    ''' SelectColor.
    ''' </summary>
    Private Property TgrTopMost As Boolean

        Set(value As Boolean)

            TopMost = value

            If value Then

                Button2.BackColor = SelectColor
                手前表示ーONToolStripMenuItem.Checked = True
                手前表示OFFToolStripMenuItem.Checked = False


            Else

                Button2.BackColor = BackColor
                手前表示ーONToolStripMenuItem.Checked = False
                手前表示OFFToolStripMenuItem.Checked = True


            End If

        End Set

        Get


            Return TopMost


        End Get


    End Property

    ''' <summary>
    ''' Minimum opacity in percent, held by TrackBar1; negatives clamp to 0, and callers must stay
    ''' within TrackBar1's 0–100 range. The equality check avoids a ValueChanged event, which would
    ''' set Opacity.
    ''' </summary>
    Private Property MinOpacity As Integer

        Set(value As Integer)

            If value < 0 Then value = 0

            If TrackBar1.Value <> value Then

                TrackBar1.Value = value

            End If

        End Set

        Get

            Return TrackBar1.Value

        End Get

    End Property

    ''' <summary>
    ''' Maximum opacity in percent, held by TrackBar2; values over 100 clamp to 100, and callers
    ''' must keep it at least 0.
    ''' </summary>
    Private Property MaxOpacity As Integer

        Set(value As Integer)

            If value > 100 Then value = 100

            If TrackBar2.Value <> value Then

                TrackBar2.Value = value

            End If

        End Set

        Get

            Return TrackBar2.Value

        End Get

    End Property

    ''' <summary>
    ''' The state is the dark menu item's check. The setter recolours the form, group box, menu and
    ''' text box and picks SelectColor for toggle buttons.
    ''' </summary>
    Private Property TgrDarkMode As Boolean

        Set(value As Boolean)

            If value Then

                ライトモードToolStripMenuItem.Checked = False
                ダークモードToolStripMenuItem.Checked = True

                BackColor = SystemColors.WindowFrame
                ForeColor = SystemColors.ControlLight

                GroupBox1.BackColor = BackColor
                GroupBox1.ForeColor = ForeColor

                MenuStrip1.BackColor = BackColor
                MenuStrip1.ForeColor = ForeColor


                TextBox1.BackColor = Color.FromArgb(64, 64, 64)
                TextBox1.ForeColor = Color.White

                SelectColor = Color.DarkCyan

            Else

                ライトモードToolStripMenuItem.Checked = True
                ダークモードToolStripMenuItem.Checked = False

                BackColor = SystemColors.Control
                ForeColor = SystemColors.ControlText

                GroupBox1.BackColor = BackColor
                GroupBox1.ForeColor = ForeColor

                MenuStrip1.BackColor = BackColor
                MenuStrip1.ForeColor = ForeColor


                TextBox1.BackColor = SystemColors.Window
                TextBox1.ForeColor = SystemColors.WindowText

                SelectColor = Color.Yellow

            End If

            ' Re-running these setters repaints Button2 and Button10 with the new SelectColor or
            ' BackColor; Button9 is repainted by the menu handlers that save and restore
            ' TgrFadeOut.
            TgrTopMost = TgrTopMost
            TgrKotei = TgrKotei

        End Set

        Get

            Return ダークモードToolStripMenuItem.Checked

        End Get

    End Property

    ''' <summary>
    ''' Has no field of its own: ON means Button9 is painted SelectColor. After SelectColor changes,
    ''' it reads False until it is set again.
    ''' </summary>
    Private Property TgrFadeOut As Boolean

        Set(value As Boolean)

            If value Then

                Button9.BackColor = SelectColor

            Else

                Button9.BackColor = BackColor

            End If

        End Set

        Get

            Return (Button9.BackColor = SelectColor)

        End Get

    End Property

    ''' <summary>
    ''' Keeps the window title and the group box caption equal.
    ''' </summary>
    Private Property MyCaption As String

        Set(value As String)

            Text = value
            GroupBox1.Text = value

        End Set


        Get

            Return Text

        End Get

    End Property

    ''' <summary>
    ''' Turns persistence on or off. On shows the lock button and writes the .ini at once. Off hides
    ''' the button, deletes the file and clears ConfigPath, so the next start finds no file and
    ''' stays unpersisted.
    ''' </summary>
    Private Property TgrKioku As Boolean

        Set(value As Boolean)

            If value Then

                記憶ToolStripMenuItem.Checked = True
                Button10.Visible = True

                SaveConfig()

            Else

                Button10.Visible = False
                記憶ToolStripMenuItem.Checked = False

                File.Delete(ConfigPath)
                ConfigPath = ""

            End If

        End Set

        Get

            Return 記憶ToolStripMenuItem.Checked

        End Get

    End Property

    ''' <summary>
    ''' The menu check is the state, and Button10's colour mirrors it. SaveConfig stores it as
    ''' Location, and at Load ON restores the saved bounds.
    ''' </summary>
    Private Property TgrKotei As Boolean

        Set(value As Boolean)

            If value Then

                Button10.BackColor = SelectColor

                ウィンドウ位置ロックToolStripMenuItem.Checked = True

            Else

                Button10.BackColor = BackColor

                ウィンドウ位置ロックToolStripMenuItem.Checked = False

            End If

        End Set

        Get

            Return ウィンドウ位置ロックToolStripMenuItem.Checked

        End Get

    End Property

    ''' <summary>
    ''' 0 CRLF, 1 CR, 2 LF. The setter checks the matching menu item and copies its text to Button6.
    ''' Any other value, such as -1 from an unknown .ini entry, unchecks all three and leaves
    ''' Button6 unchanged. The getter maps Button6's text back to the index, or -1.
    ''' </summary>
    Private Property Kaigyou As Integer

        Set(value As Integer)

            Dim Tgt() As ToolStripMenuItem = {CRLFToolStripMenuItem, CRToolStripMenuItem, LFToolStripMenuItem}

            For i As Integer = 0 To UBound(Tgt)

                If i = value Then

                    Tgt(i).Checked = True
                    Button6.Text = Tgt(i).Text

                Else

                    Tgt(i).Checked = False

                End If

            Next

        End Set

        Get

            Dim Tgt() As ToolStripMenuItem = {CRLFToolStripMenuItem, CRToolStripMenuItem, LFToolStripMenuItem}

            For i As Integer = 0 To UBound(Tgt)

                If Tgt(i).Text = Button6.Text Then

                    Return i

                End If

            Next

            Return -1

        End Get

    End Property

    ''' <summary>
    ''' 0 UTF-8, 1 Shift_JIS, stored as the menu checks; the getter returns -1 when neither is
    ''' checked.
    ''' </summary>
    Private Property MojiCode As Integer

        Set(value As Integer)

            ' Wraps 2 and up, and -1, back to 0. Button7's +1 therefore cycles 0→1→2→0, and an
            ' unknown Code value (IndexOf gives -1) falls back to UTF-8.
            If value >= 2 Or value = -1 Then value = 0

            Dim Tgt() As ToolStripMenuItem = {UTF8ToolStripMenuItem, SJISToolStripMenuItem}

            For i As Integer = 0 To UBound(Tgt)

                If i = value Then

                    Tgt(i).Checked = True
                    Button7.Text = Tgt(i).Text


                Else

                    Tgt(i).Checked = False

                End If

            Next

        End Set

        Get

            Dim Tgt() As ToolStripMenuItem = {UTF8ToolStripMenuItem, SJISToolStripMenuItem}

            For i As Integer = 0 To UBound(Tgt)

                If Tgt(i).Checked Then

                    Return i

                End If

            Next

            Return -1

        End Get

    End Property

    ''' <summary>
    ''' The order matters. Dark mode must be set before the lock and TopMost buttons are painted,
    ''' since it chooses SelectColor. The trackbars must be reset to 0–100 before the saved
    ''' opacities are assigned. A command-line file is opened last, after MojiCode is known.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Dim ProgramDirectory As String = System.AppDomain.CurrentDomain.BaseDirectory
        Dim ThisFile As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        Dim ThisName As String = Path.GetFileNameWithoutExtension(ThisFile)
        MyCaption = ThisName

        ' Overrides only the group box caption; the window title keeps the assembly name set by
        ' MyCaption just above.
        GroupBox1.Text = "スケルメモ"

        '設定ファイルが無ければいったん空にする（何もしない）
        '新規設定は一切作らない
        ConfigPath = ""
        Dim CnfPath As String = ProgramDirectory & "\" & ThisName & ".ini"
        ' Persistence is on only when the .ini already exists; no file is created here.
        If File.Exists(CnfPath) Then ConfigPath = CnfPath

        ' ToList makes new lists, so writes to ConfigData leave CnfIniData intact as the defaults
        ' for restore.
        ConfigList = CnfKeys.ToList
        ConfigData = CnfIniData.ToList

        If ConfigPath <> "" Then

            Dim lst() As String = Split(File.ReadAllText(ConfigPath), vbCrLf)

            For i As Integer = 0 To lst.Length - 1

                ' Only the first two fields count: lines without a tab are skipped and anything
                ' after a second tab is dropped. Keys not in CnfKeys are ignored; missing keys
                ' keep their defaults.
                Dim Tmp() As String = Split(lst(i), vbTab)

                If Tmp.Count >= 2 Then

                    Dim idx As Integer = ConfigList.IndexOf(Tmp(0))

                    If idx <> -1 Then ConfigData(idx) = Tmp(1)

                End If

            Next

            記憶ToolStripMenuItem.Checked = True

        End If

        ' The lock button is shown only while settings are persisted, because the locked position
        ' lives in the .ini.
        If ConfigPath <> "" Then

            記憶ToolStripMenuItem.Checked = True
            Button10.Visible = True

        Else

            記憶ToolStripMenuItem.Checked = False
            Button10.Visible = False

        End If

        ' No automatic scaling and a manual start position let the saved pixel bounds and the
        ' cursor-relative placement below take effect as set.
        AutoScaleMode = Windows.Forms.AutoScaleMode.None
        StartPosition = FormStartPosition.Manual

        ' Must come first: it sets SelectColor, which the lock button at 476 and TgrTopMost at 492
        ' paint with.
        TgrDarkMode = (GetConfig("Dark") = "ON")

        ' UCase accepts "on" in any case here, while Dark and TopMost need the exact "ON".
        If UCase(GetConfig("Location")) = "ON" Then

            Button10.BackColor = SelectColor
            ウィンドウ位置ロックToolStripMenuItem.Checked = True

            ' Val returns 0 for empty or non-numeric text; the clamps below then correct a zero
            ' size.
            Left = Val(GetConfig("AncX"))
            Top = Val(GetConfig("AncY"))
            Width = Val(GetConfig("SizeX"))
            Height = Val(GetConfig("SizeY"))

        Else

            ' Without a locked position the window opens with its top-left corner 20 px up and
            ' left of the cursor, so the cursor lands inside it.
            Me.Location = Cursor.Position
            Me.Top = Me.Top - 20
            Me.Left = Me.Left - 20

        End If

        TgrTopMost = (GetConfig("TopMost") = "ON")

        ' The window must stay on the left/top screen edge; sizes under 10 are read as missing,
        ' e.g. a saved width of 0 becomes 150.
        If Left < 0 Then Left = 0
        If Top < 0 Then Top = 0
        If Width < 10 Then Width = 150
        If Height < 10 Then Height = 100

        ' Sliders stay hidden until Button3 or Button8 shows them; the 0–100 range is the opacity
        ' percentage.
        With TrackBar1

            .Visible = False
            .Maximum = 100
            .Minimum = 0
            .TickFrequency = 5
            .Value = 0

        End With

        With TrackBar2

            .Visible = False
            .Maximum = 100
            .Minimum = 0
            .TickFrequency = 5
            .Value = 100

        End With

        ' These assignments fire ValueChanged, which sets Opacity. If the pair is inverted or
        ' equal (e.g. min 80, max 50), both fall back to 100 and 20.
        MinOpacity = Val(GetConfig("MinOpacity"))
        MaxOpacity = Val(GetConfig("MaxOpacity"))

        If MinOpacity >= MaxOpacity Then

            MaxOpacity = 100
            MinOpacity = 20

        End If

        ' An unknown text gives -1. Kaigyou then leaves all three items unchecked, while MojiCode
        ' maps it to UTF-8.
        Kaigyou = Array.IndexOf({"CRLF", "CR", "LF"}, GetConfig("Kaigyou"))
        MojiCode = Array.IndexOf({"UTF-8", "S-JIS"}, GetConfig("Code"))

        TextBox1.AllowDrop = True
        ' Mono gives a TextBox its own ContextMenu, which would win over ContextMenuStrip1.
        TextBox1.ContextMenu = Nothing
        ' An empty font name falls back to the same font and size as the defaults.
        If GetConfig("Font") = "" Then

            TextBox1.Font = New Font("Yu Gothic UI", 9.75)

        Else

            TextBox1.Font = New Font(GetConfig("Font"), Val(GetConfig("FontSize")))

        End If

        TextBox1.AcceptsTab = True

        ' Ticks every 100 ms; with the 0.05 step per tick, fading from 1.0 to a 20% minimum takes
        ' 16 ticks, about 1.6 s.
        Timer1.Interval = 100
        Timer1.Enabled = True
        Timer1.Start()

        ' The first argument is opened like a dropped file and becomes the current file for
        ' overwrite save.
        If My.Application.CommandLineArgs.Count > 0 Then

            Dim argPath As String = My.Application.CommandLineArgs(0)
            ' CRLF is replaced before lone CR so a pair does not become two breaks: "a CR LF b CR
            ' c" becomes "a LF b LF c", then every LF becomes CRLF, the only break a multiline
            ' TextBox shows. The file is read with the encoding MojiCode holds, as on open.
            Dim content As String = Replace(Replace(File.ReadAllText(argPath, If(MojiCode = 1, System.Text.Encoding.GetEncoding("Shift_JIS"), System.Text.Encoding.UTF8)), vbCrLf, vbLf), vbCr, vbLf)

            TextBox1.Text = Replace(content, vbLf, vbCrLf)
            MyCaption = Path.GetFileNameWithoutExtension(argPath)
            CrtFilePath = argPath

        End If

    End Sub

    ''' <summary>
    ''' Focuses the text box on each activation so typing goes straight into the memo.
    ''' </summary>
    Private Sub Form1_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

        ActiveControl = TextBox1

    End Sub

    ''' <summary>
    ''' Returns "" for an unknown key, the same as an empty default, so callers treat both alike.
    ''' </summary>
    Private Function GetConfig(Key As String) As String

        Dim iPos As Integer = ConfigList.IndexOf(Key)

        If iPos = -1 Then Return ""

        Return ConfigData(iPos)

    End Function


#End Region


#Region "フォームドラッグ処理"

    ''' <summary>
    ''' Dragging anywhere on the form moves the window; the group box handler does the same for its
    ''' own area.
    ''' </summary>
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As _
    System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then

            'マウスをつまんだ位置を記憶する
            GripX = e.X
            GripY = e.Y

        End If

    End Sub

    Private Sub GroupBox1_MouseDown(ByVal sender As Object, ByVal e As _
    System.Windows.Forms.MouseEventArgs) Handles GroupBox1.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then

            'マウスをつまんだ位置を記憶する
            GripX = e.X
            GripY = e.Y

        End If

    End Sub

    ''' <summary>
    ''' Gives the frameless window resize edges. After default processing, a WM_NCHITTEST point
    ''' within 8 px of the client edge is answered with the matching edge or corner code, so the
    ''' system resizes. Corners are tested before edges so they win where zones overlap. Points
    ''' farther in keep the default result.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        Const WM_NCHITTEST As Integer = &H84
        Const HTLEFT As Integer = &HA
        Const HTRIGHT As Integer = &HB
        Const HTTOP As Integer = &HC
        Const HTTOPLEFT As Integer = &HD
        Const HTTOPRIGHT As Integer = &HE
        Const HTBOTTOM As Integer = &HF
        Const HTBOTTOMLEFT As Integer = &H10
        Const HTBOTTOMRIGHT As Integer = &H11
        Const BORDER_WIDTH As Integer = 8

        MyBase.WndProc(m)

        'マウス位置を示すメッセージのみ、判定する
        If m.Msg <> WM_NCHITTEST Then Return

        '座標を取得する
        Dim screenPoint = New Point((m.LParam.ToInt32() << 16) >> 16, m.LParam.ToInt32() >> 16) '諸説あり
        Dim clientPoint As Point = PointToClient(screenPoint)

        Dim cliWidth As Integer = ClientSize.Width
        Dim cliHeight As Integer = ClientSize.Height


        '左上隅
        If clientPoint.X <= BORDER_WIDTH AndAlso clientPoint.Y <= BORDER_WIDTH Then
            ' Example in a 300×200 client: (5,195) fails this test (Y > 8) and matches
            ' bottom-left, since 195 ≥ 192.
            m.Result = CType(HTTOPLEFT, IntPtr)


            '右上隅
        ElseIf clientPoint.X >= (cliWidth - BORDER_WIDTH) AndAlso clientPoint.Y <= BORDER_WIDTH Then
            m.Result = CType(HTTOPRIGHT, IntPtr)


            '左下隅
        ElseIf clientPoint.X <= BORDER_WIDTH AndAlso clientPoint.Y >= (cliHeight - BORDER_WIDTH) Then
            m.Result = CType(HTBOTTOMLEFT, IntPtr)


            '右下隅
        ElseIf clientPoint.X >= (cliWidth - BORDER_WIDTH) AndAlso clientPoint.Y >= (cliHeight - BORDER_WIDTH) Then
            m.Result = CType(HTBOTTOMRIGHT, IntPtr)


            '左
        ElseIf clientPoint.X <= BORDER_WIDTH Then
            m.Result = CType(HTLEFT, IntPtr)


            '右
        ElseIf clientPoint.X >= (cliWidth - BORDER_WIDTH) Then
            m.Result = CType(HTRIGHT, IntPtr)


            '上
        ElseIf clientPoint.Y <= BORDER_WIDTH Then
            m.Result = CType(HTTOP, IntPtr)


            '下
        ElseIf clientPoint.Y >= (cliHeight - BORDER_WIDTH) Then
            m.Result = CType(HTBOTTOM, IntPtr)
        End If
    End Sub

    ''' <summary>
    ''' Any mouse movement over the form cancels fade mode. While the left button is down, the
    ''' window moves by the cursor's offset from the grip point: grip (30,10), event at (35,12) →
    ''' the window moves 5 right and 2 down, putting the cursor back at (30,10).
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As _
    System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove

        If TgrFadeOut Then TgrFadeOut = False

        If e.Button = Windows.Forms.MouseButtons.Left Then

            Dim x As Integer = e.X - GripX
            Dim y As Integer = e.Y - GripY

            'このコントロールの位置をマウスが移動した分だけ、移動する
            Me.Left += x
            Me.Top += y

        End If

    End Sub

    ''' <summary>
    ''' Same drag for the group box; e.X/e.Y are relative to the group box, as is the grip recorded
    ''' by its MouseDown.
    ''' </summary>
    Private Sub GroupBox1_MouseMove(ByVal sender As Object, ByVal e As _
    System.Windows.Forms.MouseEventArgs) Handles GroupBox1.MouseMove

        If TgrFadeOut Then TgrFadeOut = False

        If e.Button = Windows.Forms.MouseButtons.Left Then

            Dim x As Integer = e.X - GripX
            Dim y As Integer = e.Y - GripY

            'このコントロールの位置をマウスが移動した分だけ、移動する
            Me.Left += x
            Me.Top += y

        End If

    End Sub

#End Region

#Region "透明度変化"

    ''' <summary>
    ''' Three cases. Cursor over the form in fade mode: step down. Cursor over the form otherwise:
    ''' jump to the maximum. Cursor away: step down and leave fade mode, so returning brings back
    ''' full opacity.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Lowers Opacity 0.05 per tick while it is above the minimum, so it can stop just under
        ' it: with a minimum of 23 it goes 0.25 → 0.20 and stops.
        Dim TpKiemono = Sub()

                            If Opacity > MinOpacity * 0.01 Then

                                Opacity -= 0.05

                            End If

                        End Sub

        ' Sets Opacity straight to the maximum, with no ramp up.
        Dim TpExist = Sub()

                          If Opacity <> (MaxOpacity * 0.01) Then

                              Opacity = (MaxOpacity * 0.01)

                          End If

                      End Sub


        If IsCursorOnForm(Me) And TgrFadeOut Then

            TpKiemono.Invoke()

        ElseIf IsCursorOnForm(Me) And (Not TgrFadeOut) Then

            TpExist.Invoke()

        ElseIf Not IsCursorOnForm(Me) Then

            TpKiemono.Invoke()

            If TgrFadeOut Then TgrFadeOut = False

        End If

    End Sub

    ''' <summary>
    ''' Converts the screen cursor position to client coordinates; true only inside the client
    ''' rectangle.
    ''' </summary>
    Private Function IsCursorOnForm(targetForm As Form) As Boolean
        Dim cursorPosition As Point = Cursor.Position
        Dim formClientPosition As Point = targetForm.PointToClient(cursorPosition)
        Return targetForm.ClientRectangle.Contains(formClientPosition)
    End Function

#End Region

#Region "TrackBar1"


    ''' <summary>
    ''' Closes the memo with save prompts. For a new memo with text it offers Save As. For an opened
    ''' file it re-reads the file, normalised as on open, and offers an overwrite if the text
    ''' differs. Settings are saved before closing when persistence is on.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' SaveString is "" only when the text box is empty, so an empty new memo closes without
        ' asking.
        If SaveString <> "" And CrtFilePath = "" Then

            Dim Res As MsgBoxResult = MsgBox("保存しますか？", MsgBoxStyle.YesNo, "確認")

            If Res = vbYes Then

                名前を付けて保存ToolStripMenuItem_Click(sender, e)

                ' A cancelled save dialog leaves no file, and the memo stays open.
                If CrtFilePath = "" Then Return

            End If

        ElseIf CrtFilePath <> "" Then

            ' Same encoding choice and CRLF normalisation as on open, so an untouched memo
            ' compares equal to the text box.
            Dim content As String = Replace(Replace(Replace(File.ReadAllText(CrtFilePath, If(MojiCode = 1, System.Text.Encoding.GetEncoding("Shift_JIS"), System.Text.Encoding.UTF8)), vbCrLf, vbLf), vbCr, vbLf), vbLf, vbCrLf)

            If content <> TextBox1.Text Then

                Dim Res As MsgBoxResult = MsgBox("データは変更されています" & vbCrLf & "保存しますか？", MsgBoxStyle.YesNo, "確認")

                If Res = vbYes Then

                    上書き保存ToolStripMenuItem_Click(sender, e)

                End If

            End If

        End If

        If TgrKioku Then SaveConfig()
        Close()

    End Sub

    ''' <summary>
    ''' Shows the minimum slider and pauses the timer so its fading does not override the preview
    ''' that ValueChanged applies.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        TrackBar1.Visible = True

        Timer1.Enabled = False

    End Sub

    ''' <summary>
    ''' On leaving, hides the slider, resumes the timer and keeps the minimum at least 5 below the
    ''' maximum (min 90, max 80 → min 75). If that would go below 0, TrackBar rejects the value, the
    ''' error is skipped and the minimum stays as it was.
    ''' </summary>
    Private Sub TrackBar1_MouseLeave(sender As Object, e As EventArgs) Handles TrackBar1.MouseLeave

        TrackBar1.Visible = False
        Timer1.Enabled = True

        On Error Resume Next

        If TrackBar1.Value >= TrackBar2.Value Then

            TrackBar1.Value = TrackBar2.Value - 5

        End If

    End Sub

    ''' <summary>
    ''' Previews the chosen level while sliding.
    ''' </summary>
    Private Sub TrackBar1_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar1.ValueChanged

        Opacity = (TrackBar1.Value * 0.01)

    End Sub

#End Region


#Region "TrackBar2"

    ''' <summary>
    ''' Shows the maximum slider and pauses the timer during adjustment.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        TrackBar2.Visible = True

        Timer1.Enabled = False

    End Sub

    ''' <summary>
    ''' Keeps the maximum at least 5 above the minimum (min 60, max 50 → max 65). A result above 100
    ''' is rejected by TrackBar and skipped.
    ''' </summary>
    Private Sub TrackBar2_MouseLeave(sender As Object, e As EventArgs) Handles TrackBar2.MouseLeave

        TrackBar2.Visible = False
        Timer1.Enabled = True

        On Error Resume Next

        If TrackBar2.Value <= TrackBar1.Value Then

            TrackBar2.Value = TrackBar1.Value + 5

        End If

    End Sub

    Private Sub TrackBar2_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar2.ValueChanged

        Opacity = (TrackBar2.Value * 0.01)

    End Sub


#End Region

    ''' <summary>
    ''' Toggles always-on-top; the property also updates the button and menu checks.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        TgrTopMost = Not TgrTopMost

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        TextBox1.Clear()

    End Sub

    ''' <summary>
    ''' Fade mode is read before the theme change, because its getter compares against the old
    ''' SelectColor; setting it again repaints Button9 in the new colours.
    ''' </summary>
    Private Sub ライトモードToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ライトモードToolStripMenuItem.Click


        Dim Tmp As Boolean = TgrFadeOut
        TgrDarkMode = False
        TgrFadeOut = Tmp


    End Sub

    Private Sub ダークモードToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ダークモードToolStripMenuItem.Click


        Dim Tmp As Boolean = TgrFadeOut
        TgrDarkMode = True
        TgrFadeOut = Tmp

    End Sub

    ''' <summary>
    ''' Ctrl+Space toggles fade mode from the keyboard; suppressing the key keeps a space out of the
    ''' text.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown

        If e.Control AndAlso e.KeyCode = Keys.Space Then


            TgrFadeOut = Not TgrFadeOut
            e.SuppressKeyPress = True ' キーイベントを抑制


        End If

    End Sub


    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click

        TgrFadeOut = Not TgrFadeOut

    End Sub


    Private Sub CRLFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CRLFToolStripMenuItem.Click


        Kaigyou = 0 'CRLF

    End Sub

    Private Sub CRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CRToolStripMenuItem.Click


        Kaigyou = 1 'CR

    End Sub


    Private Sub LFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LFToolStripMenuItem.Click


        Kaigyou = 2 'LF


    End Sub

    ''' <summary>
    ''' Cycles 0→1→2→0; from -1 (no item checked) it goes to 0, CRLF.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        Dim NewOne As Integer = Kaigyou + 1
        If NewOne = 3 Then NewOne = 0
        Kaigyou = NewOne

    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click

        TgrKotei = Not TgrKotei

    End Sub

    ''' <summary>
    ''' Turning persistence off deletes the .ini file.
    ''' </summary>
    Private Sub 記憶ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 記憶ToolStripMenuItem.Click

        TgrKioku = Not TgrKioku

    End Sub

    ''' <summary>
    ''' Reads the chosen file in the current MojiCode encoding and turns CRLF, CR and LF all into
    ''' CRLF for the TextBox. The file becomes the current file and its name the caption.
    ''' </summary>
    Private Sub 開くToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 開くToolStripMenuItem.Click

        ' OpenFileDialogクラスのインスタンスを作成
        Dim ofd As New OpenFileDialog()

        ' ダイアログボックスのタイトルを指定する
        ofd.Title = "ファイルを選択してください"

        ' [ファイルの種類]に表示される選択肢を指定する
        ' 指定しないとすべてのファイルが表示される
        ofd.Filter = "テキストファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*"

        ' [ファイルの種類]ではじめに選択されるものを指定する
        ofd.FilterIndex = 1

        ' ダイアログを表示する
        If ofd.ShowDialog() = DialogResult.OK Then

            Dim content As String = ""
            If MojiCode = 1 Then

                Dim shiftJISEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

                content = Replace(Replace(File.ReadAllText(ofd.FileName, shiftJISEnc), vbCrLf, vbLf), vbCr, vbLf)

            Else

                content = Replace(Replace(File.ReadAllText(ofd.FileName), vbCrLf, vbLf), vbCr, vbLf)

            End If

            TextBox1.Text = Replace(content, vbLf, vbCrLf)
            MyCaption = Path.GetFileNameWithoutExtension(ofd.FileName)
            CrtFilePath = ofd.FileName

        End If

    End Sub

    ''' <summary>
    ''' Writes SaveString in the current encoding over the current file; a memo with no file goes to
    ''' Save As.
    ''' </summary>
    Private Sub 上書き保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 上書き保存ToolStripMenuItem.Click

        If CrtFilePath = "" Then

            名前を付けて保存ToolStripMenuItem_Click(sender, e)
            Return

        End If

        If MojiCode = 1 Then

            Dim shiftJISEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
            File.WriteAllText(CrtFilePath, SaveString, shiftJISEnc)

        Else

            ' File.WriteAllText without an encoding writes UTF-8 without a byte order mark.
            File.WriteAllText(CrtFilePath, SaveString)

        End If

    End Sub

    ''' <summary>
    ''' Suggests the current file's name, or the default name and ".txt". A non-.txt extension, e.g.
    ''' ".md", is put first as an extra filter so the dialog preselects it. On OK the text is
    ''' written and that path becomes the current file.
    ''' </summary>
    Private Sub 名前を付けて保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 名前を付けて保存ToolStripMenuItem.Click

        Dim sfd As New SaveFileDialog()
        Dim Def As String = "スケルメモ"
        Dim Ext As String = ".txt"

        If CrtFilePath <> "" Then
            Def = Path.GetFileNameWithoutExtension(CrtFilePath)
            Ext = Path.GetExtension(CrtFilePath)

        End If

        sfd.FileName = Def
        Dim Tmp As String = "テキストファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*"

        If LCase(Ext) <> ".txt" Then

            Tmp = "現在の拡張子(*" & Ext & ")|*" & Ext & "|" & Tmp

        End If

        sfd.Filter = Tmp

        ' [ファイルの種類]ではじめに選択されるものを指定する
        sfd.FilterIndex = 1

        ' ダイアログボックスのタイトルを指定する
        sfd.Title = "保存先のファイルを選択してください"


        If sfd.ShowDialog() = DialogResult.OK Then

            If MojiCode = 1 Then

                Dim shiftJISEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
                File.WriteAllText(sfd.FileName, SaveString, shiftJISEnc)

            Else

                File.WriteAllText(sfd.FileName, SaveString)

            End If

            MyCaption = Path.GetFileNameWithoutExtension(sfd.FileName)
            CrtFilePath = sfd.FileName

        End If


    End Sub

    ''' <summary>
    ''' Text to write out. CRLF is first collapsed to LF, then every LF becomes the chosen break,
    ''' e.g. "a CRLF b" with Kaigyou 2 → "a LF b".
    ''' </summary>
    Private ReadOnly Property SaveString() As String

        Get
            Dim Kig() As String = {vbCrLf, vbCr, vbLf}

            Return Replace(Replace(TextBox1.Text, vbCrLf, vbLf), vbLf, Kig(Kaigyou))

        End Get
    End Property


    ''' <summary>
    ''' Lets the user pick a text box font between 8 and 20 points; the font is applied unless the
    ''' dialog is cancelled.
    ''' </summary>
    Private Sub フォントToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles フォントToolStripMenuItem.Click

        Dim FontDialog1 As New FontDialog()

        ' 初期のフォントを設定する
        FontDialog1.Font = TextBox1.Font

        ' 初期の色を設定する
        FontDialog1.Color = TextBox1.ForeColor

        ' コントロールに設定できるフォントの最大、最小サイズを設定する
        FontDialog1.MaxSize = 20
        FontDialog1.MinSize = 8

        ' 存在しないフォントやスタイルを指定したときにエラーメッセージを表示する
        FontDialog1.FontMustExist = True

        ' @で始まる縦書き用フォントが一覧に表示されるようにする

        FontDialog1.AllowVerticalFonts = True


        ' ダイアログボックスに取り消し線、下線、色などのオプションを表示しないようにする

        FontDialog1.ShowEffects = False

        ' ダイアログを表示する
        If FontDialog1.ShowDialog() <> DialogResult.Cancel Then

            TextBox1.Font = FontDialog1.Font

        End If

    End Sub

    Private Sub 手前表示OFFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 手前表示OFFToolStripMenuItem.Click

        TgrTopMost = False

    End Sub

    Private Sub 手前表示ーONToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 手前表示ーONToolStripMenuItem.Click

        TgrTopMost = True

    End Sub

    Private Sub ウィンドウ位置ロックToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ウィンドウ位置ロックToolStripMenuItem.Click

        TgrKotei = Not TgrKotei

    End Sub

    ''' <summary>
    ''' Copies SaveString rather than the raw text, so the clipboard gets the chosen line ending; an
    ''' empty memo leaves the clipboard as it is.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If TextBox1.Text <> "" Then

            Clipboard.Clear()
            Clipboard.SetText(SaveString)

        End If

    End Sub

    Private Sub UndoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UndoToolStripMenuItem.Click

        TextBox1.Undo()

    End Sub

    Private Sub 切り取りToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 切り取りToolStripMenuItem.Click

        If TextBox1.SelectionLength > 0 Then

            TextBox1.Cut()

        End If

    End Sub

    Private Sub コピーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コピーToolStripMenuItem.Click

        If TextBox1.SelectionLength > 0 Then

            TextBox1.Copy()

        End If


    End Sub

    Private Sub 貼り付けToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 貼り付けToolStripMenuItem.Click

        TextBox1.Paste()

    End Sub

    Private Sub 削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除ToolStripMenuItem.Click

        ' Replacing the selection with "" deletes it; with nothing selected, nothing changes.
        TextBox1.SelectedText = ""

    End Sub

    Private Sub すべて選択ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles すべて選択ToolStripMenuItem.Click

        TextBox1.SelectAll()

    End Sub

    ''' <summary>
    ''' Double-clicking the form background toggles the theme.
    ''' </summary>
    Private Sub Form1_MouseDoubleClick(ByVal sender As Object, ByVal e As _
    System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick

        TgrDarkMode = Not TgrDarkMode

    End Sub

    ''' <summary>
    ''' Depends on the setter's wrap: 1 + 1 = 2 becomes 0.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        MojiCode += 1

    End Sub

    Private Sub UTF8ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UTF8ToolStripMenuItem.Click


        MojiCode = 0

    End Sub

    Private Sub SJISToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SJISToolStripMenuItem.Click

        MojiCode = 1

    End Sub

    ''' <summary>
    ''' Reloads the default lists and reapplies each setting through its property. Window bounds are
    ''' not touched, and the .ini is not written here; SaveConfig writes it later.
    ''' </summary>
    Private Sub デフォルトに戻すToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles デフォルトに戻すToolStripMenuItem.Click

        ConfigList = CnfKeys.ToList
        ConfigData = CnfIniData.ToList

        TgrKotei = (UCase(GetConfig("Location")) = "ON")
        TgrDarkMode = (GetConfig("Dark") = "ON")
        TgrTopMost = (GetConfig("TopMost") = "ON")
        MinOpacity = Val(GetConfig("MinOpacity"))
        MaxOpacity = Val(GetConfig("MaxOpacity"))
        Kaigyou = Array.IndexOf({"CRLF", "CR", "LF"}, GetConfig("Kaigyou"))
        MojiCode = Array.IndexOf({"UTF-8", "S-JIS"}, GetConfig("Code"))
        TextBox1.Font = New Font(GetConfig("Font"), Val(GetConfig("FontSize")))

    End Sub


    ''' <summary>
    ''' Drops a CR or LF keypress that comes within 50 ms of the last one let through. Only accepted
    ''' presses update the time, so presses at 0, 30 and 60 ms give breaks at 0 and 60.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress

        If e.KeyChar = ControlChars.Cr OrElse e.KeyChar = ControlChars.Lf Then

            Dim current As DateTime = DateTime.Now

            ' 前回のEnterキー押下時刻から50ミリ秒以内の場合、Enterキーイベントを無視
            If (current - lastEnterTime).TotalMilliseconds < 50 Then
                e.Handled = True ' イベントを無効化
                Return
            End If

            lastEnterTime = current

        End If

    End Sub


#Region "テキストボックスにドラッグ＆ドロップ"

    ''' <summary>
    ''' ドラッグ状態が変化したときに発生する
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    Private Sub TextBox1_DragEnter(sender As Object, e As DragEventArgs) Handles TextBox1.DragEnter
        ' Only file drops are accepted, shown as a copy.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ファイルのドラッグアンドドロップの場合
            e.Effect = DragDropEffects.Copy
        Else
            'ファイル以外ならドロップ不可能にする
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Only the first dropped file is loaded, with the same encoding and line-break handling as
    ''' Open.
    ''' </summary>
    Private Sub TextBox1_DragDrop(sender As Object, e As DragEventArgs) Handles TextBox1.DragDrop
        Dim fileNames As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
        If fileNames IsNot Nothing AndAlso fileNames.Count <> 0 Then
            Dim content As String = ""

            If MojiCode = 1 Then

                Dim shiftJISEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

                content = Replace(Replace(File.ReadAllText(fileNames(0), shiftJISEnc), vbCrLf, vbLf), vbCr, vbLf)

            Else

                content = Replace(Replace(File.ReadAllText(fileNames(0)), vbCrLf, vbLf), vbCr, vbLf)

            End If


            TextBox1.Text = Replace(content, vbLf, vbCrLf)
            MyCaption = Path.GetFileNameWithoutExtension(fileNames(0))
            CrtFilePath = fileNames(0)


        End If
    End Sub

#End Region

#Region "スクロールバー"

    ''' <summary>
    ''' スクロールバーの表示状態を作成する
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

        'コントロールのグラフィックスオブジェクトを取得
        Using gra As Graphics = Me.TextBox1.CreateGraphics()
            'テキストボックスに文字列を描画するときと同じ設定で、描画するのに必要な大きさをし得する
            Dim TxtSize As Size = TextRenderer.MeasureText(Me.TextBox1.Text, Me.TextBox1.Font)

            'クライアント領域の大きさ
            Dim cliWidth As Integer = Me.TextBox1.ClientSize.Width
            Dim cliHeight As Integer = Me.TextBox1.ClientSize.Height

            'スクロールバーがいるかどうか調べる
            Dim needHsb As Boolean = TxtSize.Width > cliWidth
            ' The whole text is measured as one block in the text box font; a bar is needed on
            ' each axis it overflows, e.g. text 400×50 in a 300×120 client needs only the
            ' horizontal bar.
            Dim needVsb As Boolean = TxtSize.Height > cliHeight

            '必要なスクロールバーを表示する
            Dim bars As System.Windows.Forms.ScrollBars = System.Windows.Forms.ScrollBars.None
            If needHsb AndAlso needVsb Then
                bars = System.Windows.Forms.ScrollBars.Both
            ElseIf needHsb Then
                bars = System.Windows.Forms.ScrollBars.Horizontal
            ElseIf needVsb Then
                bars = System.Windows.Forms.ScrollBars.Vertical
            Else
                bars = System.Windows.Forms.ScrollBars.None
            End If
            ' The assignment is skipped when the bars already match.
            If bars <> Me.TextBox1.ScrollBars Then
                Me.TextBox1.ScrollBars = bars
            End If
        End Using
    End Sub

#End Region

End Class
