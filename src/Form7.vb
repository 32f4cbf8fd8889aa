' Shows a message or input dialog whose whole setup arrives in its Tag as fields joined by "^|":
' mode, title, message, initial value, button set, icon name and a flag for the option panel. The
' Load handler splits that Tag and picks an icon. It then calls getWidth to measure the message
' and the initial value at 12 points, and sizes the form, panels, text boxes and buttons from the
' result. The radio buttons trim the input to the first or second "/", and they and the checkbox
' store their choice in My.Settings. The answer is left in Tag before the form closes: the typed
' text, "OK", or an empty string from the second button.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System
Imports System.Text

Public Class Form7

    ''' <summary>
    ''' Fields of the split Tag: 0 mode, 1 title, 2 message, 3 initial value, 4 button set, 5 icon
    ''' name, 6 option-panel flag.
    ''' </summary>
    Private Order As String()
    ''' <summary>
    ''' Set from getWidth: message width capped at 800, message height, and the height of Value
    ''' measured 24 pixels narrower (0 when Value is empty).
    ''' </summary>
    Private MeSize() As Integer
    Private myFont As Font
    Private ans As Boolean
    ''' <summary>
    ''' After Load this holds Order(3); the radio button handlers cut prefixes from it.
    ''' </summary>
    Private Value As New StringBuilder("Initial", 200)

    Private Sub Form7_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim W, H, Gap, Y As Integer

        ' The vertical offset centres a form taken as 234 pixels high over Form1, and the form
        ' sits 8 pixels right of Form1's left edge.
        Me.Location = New Point(Form1.Location.X + 8, Form1.Location.Y + ((Form1.Height - 234) / 2))

        'TextBox1の背景色を白色にしたいが、Windowsフォーム デザイナー上では
        'Panel上にTextBoxを貼り付けてもBackColorの設定ができないため、
        'Panel1を最前面に持っていきTextBox1のBackColorを設定としている。
        Panel1.BringToFront()
        Panel2.Visible = False


        '******************************************************************************************
        myFont = My.Settings.font
        TextBox1.Font = New Font(myFont.Name, 12)
        TextBox2.Font = New Font(myFont.Name, 12)
        Button1.Font = New Font(myFont.Name, 11)
        Button2.Font = New Font(myFont.Name, 11)

        'getWidthで使用するPictureBox1を非表示にする。
        PictureBox1.Location = New Point(0, 0)
        PictureBox1.Visible = False

        PictureBox2.Visible = False

        ' Tag must split into at least seven fields, or the indexing below fails.
        Order = Split(Tag, "^|")

        ' Order(6) is converted to Boolean, so it must read like "True" or "False". When true, the
        ' option panel is shown, TextBox1 moves down 20 pixels and an empty value becomes "No
        ' Pattern".
        If Order(6) Then
            If Order(3) = "" Then
                Order(3) = "No Pattern"
            End If
            Gap = 20
            Panel2.Visible = True
        Else
            Gap = 0
        End If

        ' The search text is the builder's entire content, so Value ends up equal to Order(3)
        ' whatever it held before.
        Value.Replace(Value.ToString, Order(3))

        TextBox1.Top += Gap

        Me.Text = Order(1)

        '----------------------------------------------------------
        '  MsgBoxのアイコン制御
        '
        W = 0
        ' A recognised icon name is drawn into a 32x32 bitmap and sets W to 28, which shifts the
        ' text boxes right and widens the form; an unknown name leaves no icon and W at 0.
        If Order(5) <> "" Then
            Dim bmp As Bitmap = New Bitmap(32, 32)
            Dim gra As Graphics = Graphics.FromImage(bmp)
            Select Case Order(5)
                Case "Error"
                    gra.DrawIcon(System.Drawing.SystemIcons.Error, 0, 0)
                Case "Exclamation"
                    gra.DrawIcon(System.Drawing.SystemIcons.Exclamation, 0, 0)
                Case "Information"
                    gra.DrawIcon(System.Drawing.SystemIcons.Information, 0, 0)
                Case "Question"
                    gra.DrawIcon(System.Drawing.SystemIcons.Question, 0, 0)
                Case "Warning"
                    gra.DrawIcon(System.Drawing.SystemIcons.Warning, 0, 0)
                Case "Input"
                    gra.DrawIcon(Form1.Inp, 0, 0)
                Case Else
                    bmp = Nothing
            End Select
            gra.Dispose()
            If Not bmp Is Nothing Then
                PictureBox2.Image = bmp
                W = 28
                PictureBox2.Visible = True
            End If
        End If

        '----------------------------------------------------------
        ' getWidth = 
        '           {MsgBoxの文字列長, MsgBoxの文字列高, 
        '          インデント用パターンの文字列高}
        '
        MeSize = getWidth(Order(2), Value.ToString, 12)

        ' A 400-pixel message with an icon gives form width 400+61+28=489, Panel1 294+150+28=472,
        ' TextBox1 428 and TextBox2 400; anything up to 250 uses the 250 baseline.
        If MeSize(0) > 250 Then
            Me.Width = MeSize(0) + 61 + W
            Panel1.Width = 294 + (MeSize(0) - 250) + W
            TextBox1.Width = MeSize(0) + W
            TextBox2.Width = MeSize(0)
        Else
            Me.Width = 310 + W
            Panel1.Width = 294 + W
            TextBox1.Width = 250 + W
            TextBox2.Width = 250
        End If

        TextBox2.Location = New Point(22 + W, 25)

        ' From here W is reused as Panel1's base height and H as the form's base height; Input and
        ' a non-empty Tag3 get 23 extra pixels for the input box. An unknown mode leaves Load
        ' here, skipping text, sizing, settings and button setup.
        If Order(0) = "Input" Then
            H = 190
            W = 100
            TextBox1.Text = Value.ToString
            TextBox1.Visible = True
        ElseIf Order(0) = "Tag3" Then
            If Value.ToString = "" Then
                H = 167
                W = 77
                TextBox1.Visible = True
            Else
                H = 190
                W = 100
                TextBox1.Visible = True
            End If
        ElseIf Order(0) = "Message" Then
            H = 167
            W = 77
            TextBox1.Visible = False
        Else
            Exit Sub
        End If

        '----------------------------------------------------------------------------
        ' TextBox2にMsgBoxの文字列の設定                                            |
        ' 文字列の高さがMeSize(1)の値でわかるため、高さに応じてFormの大きさ等を変更する|
        '----------------------------------------------------------------------------
        Dim str As String = Order(2)
        ' Every CRLF, LF or CR is folded to one marker and then expanded to CRLF so the TextBox
        ' breaks lines; a "↓" already in the message also becomes a line break.
        str = str.Replace(vbCrLf, "↓")
        str = str.Replace(vbLf, "↓")
        str = str.Replace(vbCr, "↓")
        str = str.Replace("↓", vbCrLf)

        TextBox2.Text = str

        ' Only the height beyond one 23-pixel line is added: a 60-pixel message in Input mode with
        ' the panel gives form 190+37+20=247, Panel1 100+37+20=157 and TextBox2 68.
        If MeSize(1) > 23 Then
            '' 2015/01/29 全階層忌避オプションを追加したため
            Me.Height = H + MeSize(1) - 23 + Gap
            Panel1.Height = W + MeSize(1) - 23 + Gap
            TextBox2.Height = MeSize(1) + 8
        Else
            Me.Height = Me.Height + Gap
            Panel1.Height = Panel1.Height + Gap
        End If

        ' TextBox1 goes below TextBox2 with 38 pixels of spacing plus the option-panel gap.
        TextBox1.Location = New Point(TextBox1.Location.X, TextBox2.Height + 26 + 12 + Gap)

        ' For Tag3 the input box grows to the measured height of Value plus 2; above 25 pixels the
        ' form and panel grow by that height minus 20, e.g. 45 gives a 47-pixel box and 25 more
        ' pixels.
        If Order(0) = "Tag3" Then
            TextBox1.Text = Value.ToString
            ' 2015/01/29 全階層忌避オプションを追加したため                    
            Y = MeSize(2) - 20
            If MeSize(2) > 25 Then
                TextBox1.Height = MeSize(2) + 2
                Me.Height = Me.Height + Y
                Panel1.Height += Y
                Y = Y - 10
            Else
                TextBox1.Height = MeSize(2) + 2
                Y = 10
            End If
        Else
            TextBox1.Height = 23
            Y = 10
        End If

        If Gap > 0 Then
            Panel2.Left = TextBox1.Left + 16
        End If

        ' Both buttons sit 10 pixels below Panel1, lined up from its right edge, with Button2 93
        ' pixels left of Button1.
        Button1.Location = New Point(Panel1.Width - 101, Panel1.Height + 10)
        Button2.Location = New Point(Panel1.Width - 194, Panel1.Height + 10)

        ' Setting Checked raises CheckedChanged when the state changes, and that handler rewrites
        ' TextBox1.Text with a prefix of Value.
        Select Case My.Settings.Indent
            Case 0
                RadioButton1.Checked = True
            Case 1
                RadioButton2.Checked = True
            Case Else
                RadioButton1.Checked = True
        End Select

        ' Without the option panel the checkbox is cleared, so its "〇" prefix can't reach the
        ' result.
        If Gap = 0 Then
            CheckBox1.Checked = False
        Else
            CheckBox1.Checked = My.Settings.FullLayer
        End If

        ' "YesNo" and "OkCan" show two buttons; any other value shows only OK.
        If Order(4) = "YesNo" Then
            Button1.Text = "はい"
            Button2.Text = "いいえ"
            ans = True
        ElseIf Order(4) = "OkCan" Then
            Button1.Text = "OK"
            Button2.Text = "Cancel"
            ans = False
        Else
            Button1.Text = "OK"
            Button2.Visible = False
            ans = False
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' The result depends on the mode: Input returns the text, Tag3 returns it with a "〇"
        ' prefix when the checkbox is set, and other modes return "OK".
        If Order(0) = "Input" Then
            Me.Tag = TextBox1.Text
        ElseIf Order(0) = "Tag3" Then
            If CheckBox1.Checked Then
                Me.Tag = "〇" & TextBox1.Text
            Else
                Me.Tag = TextBox1.Text
            End If
        Else
            Me.Tag = "OK"
        End If
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' An empty Tag is the only result the second button gives.
        Me.Tag = ""
        Me.Close()

    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the input box acts as the first button, so it closes the dialog with the
        ' current text.
        If e.KeyCode = Keys.Return Then
            Button1.PerformClick()
        End If
    End Sub

    '----------------------------------------------------------------------
    ' Function getWidth(str As String, pattern As String, Point As Integer) As Integer()
    '----------------------------------------------------------------------
    '   引き数 : str = 文字列
    '          : pattern = インデント用パターン
    '          : Point = 文字サイズ
    ' 戻り値 : {文字列長, 文字列高, パターンの文字列高}
    ' 機能   : PictureBoxに文字列を描画し、その大きさを計測する。
    '        : 但し、幅は最大800とする。
    '----------------------------------------------------------------------
    Public Function getWidth(str As String, pattern As String, Point As Integer) As Integer()

        ' PictureBoxの幅が-の値となっているとエラーとなるため
        ' 一時的に大きな数値を設定する
        PictureBox1.Size = New Size(800, 512)

        ' 大きな数値で設定されているPictureBox上に文字列を描画
        Dim bmp As Bitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        myFont = My.Settings.font
        Dim Width, Height, Height2 As Integer, f As SizeF
        Dim measureFont As New Font(myFont.Name, Point)
        Dim myStringFormat As StringFormat = New StringFormat

        ' The drawing goes to a bitmap that is thrown away; only the MeasureString result below
        ' feeds the return value.
        g.DrawString(str, measureFont, Brushes.Black, 0, 0, myStringFormat)

        ' 文字列の大きさを幅800で計測し、800を超えていれば幅を800とする
        f = g.MeasureString(str, measureFont, 800, myStringFormat)
        g.Dispose()
        bmp.Dispose()

        ' MeasureString is given an 800-pixel layout width, so longer text wraps and shows up as a
        ' larger Height rather than a wider Width.
        If f.Width > 800 Then
            Width = 800
        Else
            Width = f.Width
        End If
        Height = f.Height

        '------------------------------------------------------------------
        '-   インデント用パターンの高さを取得                             -
        '------------------------------------------------------------------
        If pattern <> "" Then
            ' The pattern is measured 24 pixels narrower than the message, so it may wrap onto
            ' more lines than the message at the same width.
            PictureBox1.Size = New Size(Width - 24, 512)

            Dim bmp1 As Bitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
            Dim g1 As Graphics = Graphics.FromImage(bmp1)
            g1.DrawString(pattern, measureFont, Brushes.Black, 0, 0, myStringFormat)
            f = g1.MeasureString(pattern, measureFont, Width - 24, myStringFormat)
            Height2 = f.Height
            measureFont.Dispose()
            myStringFormat.Dispose()
            g1.Dispose()
            bmp1.Dispose()
        Else
            measureFont.Dispose()
            myStringFormat.Dispose()
        End If

        ' The hidden PictureBox is set back to 24x24 after each measurement.
        PictureBox1.Size = New Size(24, 24)

        '------------------------------------------------------------------
        Return {Width, Height, Height2}

    End Function

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged

        Dim i As Integer

        If RadioButton1.Checked Then
            ' Keeps text up to and including the first "/": "a/b/c" becomes "a/"; with no "/" the
            ' whole value stays.
            i = Value.ToString.IndexOf("/")
            If i > -1 Then
                TextBox1.Text = Value.ToString.Substring(0, i + 1)
            Else
                TextBox1.Text = Value.ToString
            End If
        End If
        My.Settings.Indent = 0

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged

        Dim i As Integer

        If RadioButton2.Checked Then
            ' The second search starts after the first "/": "a/b/c" gives "a/b/", while "a/b" or
            ' "abc" finds none and keeps the whole value.
            i = Value.ToString.IndexOf("/")
            i = Value.ToString.IndexOf("/", i + 1)

            If i > -1 Then
                TextBox1.Text = Value.ToString.Substring(0, i + 1)
            Else
                TextBox1.Text = Value.ToString
            End If
        End If
        My.Settings.Indent = 1

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' The checkbox state is saved as the FullLayer setting that Load reads back when the
        ' option panel is shown.
        My.Settings.FullLayer = CheckBox1.Checked
    End Sub

End Class
