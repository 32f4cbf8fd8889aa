Public Class Form1
    Private Activity As Double
    Private NoUse(0) As Integer

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Location = New Point(My.Settings.LocationX, My.Settings.LocationY)
        Size = New Size(My.Settings.FormWidth, My.Settings.FormHeight)
        CheckBox1.Checked = My.Settings.debugBox
        ' 未登録の間は起動のたびに登録画面を出す。「閉じる」なら試用として続ける。
        If Not My.Settings.Permission Then
            Using Dialog As New Form5
                Dialog.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.LocationX = Location.X
        My.Settings.LocationY = Location.Y
        My.Settings.FormWidth = Width
        My.Settings.FormHeight = Height
        My.Settings.debugBox = CheckBox1.Checked
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Using Dialog As New Form4
            Dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Using Dialog As New Form5
            Dialog.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>Form7の「Input」アイコン</summary>
    Public ReadOnly Property Inp As Icon
        Get
            Return Icon
        End Get
    End Property

    ''' <summary>重複を除く。各値の最初の1件を順序どおりに残す。</summary>
    Public Sub unDupArray(ByRef URL() As String)
        URL = URL.Distinct().ToArray()
    End Sub

    ''' <summary>ページ上のリンクをページのURLを基準に絶対URLにする。できなければそのまま返す。</summary>
    Public Function RepairURL(ByVal Link As String, ByVal PageURL As String) As String
        Dim Page As Uri = Nothing, Full As Uri = Nothing
        If Uri.TryCreate(PageURL, UriKind.Absolute, Page) AndAlso Uri.TryCreate(Page, Link, Full) Then
            Return Full.AbsoluteUri
        End If
        Return Link
    End Function

    ''' <summary>プログラムの横のlogフォルダにName.txtを書く。Appendが真なら追記、偽なら上書き。</summary>
    Public Sub FavoriteRecord(ByVal Msg As String, ByVal Name As String, ByVal Append As Boolean)
        Dim Folder As String = Path.Combine(Application.StartupPath, "log")
        Directory.CreateDirectory(Folder)
        If Append Then
            File.AppendAllText(Path.Combine(Folder, Name & ".txt"), Msg & vbLf)
        Else
            File.WriteAllText(Path.Combine(Folder, Name & ".txt"), Msg & vbLf)
        End If
    End Sub

    Public Sub ProcessRecord(ByVal Msg As String, ByVal Name As String, ByVal Append As Boolean)
        FavoriteRecord(Msg, Name, Append)
    End Sub

    ''' <summary>ページ待ちの経過を数える。Resetが真なら0から数え直す。</summary>
    Public Sub CountActivity(ByVal Seconds As Double, ByVal Reset As Boolean)
        Activity = If(Reset, 0, Activity + Seconds)
        ToolStripStatusLabel1.Text = Activity.ToString("N1")
    End Sub

    Public Sub WriteBoard(ByVal Slot As Integer, ByVal Text As String)
        ToolStripStatusLabel2.Text = Text
    End Sub

    ''' <summary>キーワードで除いたリンクを階層ごとに数える。</summary>
    Public Sub countUpNoUse(ByVal Count As Integer, ByVal Layer As Integer)
        If Layer >= NoUse.Length Then ReDim Preserve NoUse(Layer)
        NoUse(Layer) += Count
        ToolStripStatusLabel3.Text = "除外 " & String.Join("/", NoUse.Skip(1))
    End Sub
End Class
