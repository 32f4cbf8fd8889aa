''' <summary>
''' Edits two lists of entries, stored in My.Settings.Avoid and Avoid2 and shown one per line in
''' TextBox1 and TextBox2, and saves them as backslash-separated strings when Button1 closes the
''' form after an edit. Two searches step through the lists one hit per click: Button3 finds entries
''' present in both boxes, and Button5, with CheckBelong1 and CheckBelong2, finds pairs where one
''' entry starts with, contains or is the "/" prefix of another. Each hit selects the pair; Button4
''' then switches between its two entries and Button6 deletes the one Tfocus points at. Position
''' fields, Compare, Opposite, Box, Belong1 and Belong2 carry this state from click to click, and
''' Button4 and Button6 test Compare, then Opposite, then Box to find where the selection lies.
''' </summary>
Public Class Form4
    ''' <summary>
    ''' Set by any text change in either box; Button1 writes the settings only while it is True.
    ''' </summary>
    Dim Edit As Boolean = False
    Dim Compare As Boolean
    Dim Opposite As Boolean
    ''' <summary>
    ''' Indexes into the sorted arrays of Button3's last common entry, PosA in the first list and
    ''' PosB in the second.
    ''' </summary>
    Dim PosA, PosB As Integer
    ''' <summary>
    ''' Next indexes Button5 scans from, in the first and second list.
    ''' </summary>
    Dim PosCA, PosCB As Integer
    ''' <summary>
    ''' 1 or 2; Button6 deletes from TextBox1 or Belong1 for 1, and from TextBox2 or Belong2 for 2,
    ''' depending on the mode.
    ''' </summary>
    Dim Tfocus As Integer
    ''' <summary>
    ''' 1 or 2: the box that holds both entries of a Button5 hit when Opposite is False.
    ''' </summary>
    Dim Box As Integer
    Dim Same As String
    ''' <summary>
    ''' The two entries of a Button5 hit: Belong1 is the one found in or related to the first list,
    ''' Belong2 the other.
    ''' </summary>
    Dim Belong1, Belong2 As String
    Dim urlA(), urlB() As String
    ''' <summary>
    ''' -1 means no search is running, 0 that Button3 just showed a hit, and 1 or 2 that Button6
    ''' then deleted from TextBox1 or TextBox2.
    ''' </summary>
    Dim Done As Integer = 0
    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles Me.Load
        Location = New Point(My.Settings.LocationX4, My.Settings.LocationY4)
        ' The stored strings separate entries with "\", which Display splits just as it splits
        ' lines, so they come up one per line.
        Display(TextBox1, My.Settings.Avoid)
        Display(TextBox2, My.Settings.Avoid2)
        For Each ctrl As Control In Controls
            ctrl.Font = New Font(My.Settings.font.Name, 9) 'フォント変更
        Next
        ' Done = -1 makes the first Button3 click scan from the first pair instead of stepping
        ' past one.
        Tfocus = 1
        PosA = 0
        PosB = 0
        Done = -1
        PosCA = 0
        PosCB = 0
        Button4.Enabled = False
        Button6.Enabled = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Edit = True Then 'ファイル書き込み
            ' The last line break is cut before splitting so it does not leave an empty final
            ' entry.
            Dim Text As String = TextBox1.Text.Replace(vbCrLf, "\")
            If Text.EndsWith("\") Then Text = Text.Remove(Text.Length - 1, 1)
            Dim URL() As String = Text.Split("\")
            Form1.unDupArray(URL)
            Text = ""
            ' Each entry gets a leading "\" and the loop below strips leading ones, so {"a","b"}
            ' becomes "\a\b" and then "a\b"; an empty first entry is stripped along with them.
            For Each sURL As String In URL
                Text &= ("\" & sURL)
            Next
            Do Until Text.StartsWith("\") = False
                Text = Text.Substring(1)
            Loop
            My.Settings.Avoid = Text
            Text = TextBox2.Text.Replace(vbCrLf, "\")
            If Text.EndsWith("\") Then Text = Text.Remove(Text.Length - 1, 1)
            URL = Text.Split("\")
            Form1.unDupArray(URL)
            Text = ""
            For Each sURL As String In URL
                Text &= ("\" & sURL)
            Next
            Do Until Text.StartsWith("\") = False
                Text = Text.Substring(1)
            Loop
            My.Settings.Avoid2 = Text
        End If
        ' The position is saved on both exits so Form4_Load reopens the form where it was closed.
        My.Settings.LocationX4 = Location.X
        My.Settings.LocationY4 = Location.Y
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        My.Settings.LocationX4 = Location.X
        My.Settings.LocationY4 = Location.Y
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged
        Edit = True
    End Sub

    ''' <summary>
    ''' Enter ends a typed line with vbCrLf, as on Windows, where Mono would put a bare line feed
    ''' that the entries are not split by.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress
        If e.KeyChar = vbCr Then
            CType(sender, TextBox).SelectedText = vbCrLf
            e.Handled = True
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If Compare = True Then
            ' A Compare or Opposite hit has one entry selected in each box, so moving focus shows
            ' the other selection, and Tfocus follows it for Button6.
            If Tfocus = 1 Then
                TextBox2.Focus()
                TextBox2.ScrollToCaret()
                Tfocus = 2
            Else
                TextBox1.Focus()
                TextBox1.ScrollToCaret()
                Tfocus = 1
            End If
        ElseIf Opposite = True Then
            If Tfocus = 1 Then
                TextBox2.Focus()
                TextBox2.ScrollToCaret()
                Tfocus = 2
            Else
                TextBox1.Focus()
                TextBox1.ScrollToCaret()
                Tfocus = 1
            End If
        ElseIf Box = 1 Then
            ' Box = 1 means both entries are in TextBox1, so one selection is moved between
            ' Belong2 and Belong1.
            If Tfocus = 1 Then
                TextBox1.SelectionStart = LineIndexOf(TextBox1, Belong2)
                TextBox1.SelectionLength = Belong2.Length
                TextBox1.Focus()
                TextBox1.ScrollToCaret()
                Tfocus = 2
            Else
                TextBox1.SelectionStart = LineIndexOf(TextBox1, Belong1)
                TextBox1.SelectionLength = Belong1.Length
                TextBox1.Focus()
                TextBox1.ScrollToCaret()
                Tfocus = 1
            End If
        Else
            ' Here both entries are in TextBox2; Button5 leaves Tfocus at 2 for such hits, so the
            ' first click selects Belong1.
            If Tfocus = 1 Then
                TextBox2.SelectionStart = LineIndexOf(TextBox2, Belong2)
                TextBox2.SelectionLength = Belong2.Length
                TextBox2.Focus()
                TextBox2.ScrollToCaret()
                Tfocus = 2
            Else
                TextBox2.SelectionStart = LineIndexOf(TextBox2, Belong1)
                TextBox2.SelectionLength = Belong1.Length
                TextBox2.Focus()
                TextBox2.ScrollToCaret()
                Tfocus = 1
            End If
        End If
    End Sub


    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Besides deleting, Compare mode adjusts the positions so the next Button3 click resumes
        ' near the deleted entry, and Done = 1 or 2 keeps Button3 from adding 1 to PosB.
        If Compare = True Then
            If Tfocus = 1 Then
                ' The +2 also removes the line break after the selected entry, where there is one.
                ' Selecting "a.com" in "a.com<CRLF>b.com<CRLF>" removes 7 characters and leaves
                ' "b.com<CRLF>".
                TextBox1.Text = TextBox1.Text.Remove(TextBox1.SelectionStart, Math.Min(TextBox1.SelectionLength + 2, TextBox1.TextLength - TextBox1.SelectionStart))
                ' Display rewrites the box with a break after every entry and refreshes its count
                ' label.
                Display(TextBox1, TextBox1.Text)
                ' The first list lost an entry, so PosA steps back one and PosB restarts at 0 to
                ' rescan the second list.
                If PosA > 0 Then
                    PosA -= 1
                End If
                PosB = 0
                Done = 1
            Else
                ' Math.Min keeps the count inside the text when the entry is the last line with no
                ' break: "a<CRLF>b" with "b" selected at 3 removes Min(1 + 2, 4 - 3) = 1
                ' character.
                TextBox2.Text = TextBox2.Text.Remove(TextBox2.SelectionStart, Math.Min(TextBox2.SelectionLength + 2, TextBox2.TextLength - TextBox2.SelectionStart))
                Display(TextBox2, TextBox2.Text)
                ' Only PosB moves back, since the entry left the second list.
                If PosB > 0 Then
                    PosB -= 1
                Else
                    PosB = 0
                End If
                Done = 2
            End If
        ElseIf Opposite = True Then
            If Tfocus = 1 Then
                TextBox1.Text = TextBox1.Text.Remove(TextBox1.SelectionStart, Math.Min(TextBox1.SelectionLength + 2, TextBox1.TextLength - TextBox1.SelectionStart))
                Display(TextBox1, TextBox1.Text)
            Else
                TextBox2.Text = TextBox2.Text.Remove(TextBox2.SelectionStart, Math.Min(TextBox2.SelectionLength + 2, TextBox2.TextLength - TextBox2.SelectionStart))
                Display(TextBox2, TextBox2.Text)
            End If
        ElseIf Box = 1 Then
            TextBox1.Text = TextBox1.Text.Remove(TextBox1.SelectionStart, Math.Min(TextBox1.SelectionLength + 2, TextBox1.TextLength - TextBox1.SelectionStart))
            Display(TextBox1, TextBox1.Text)
        Else
            TextBox2.Text = TextBox2.Text.Remove(TextBox2.SelectionStart, Math.Min(TextBox2.SelectionLength + 2, TextBox2.TextLength - TextBox2.SelectionStart))
            Display(TextBox2, TextBox2.Text)
        End If
        ' Both search buttons come back after a deletion. The positions and Compare are kept, so
        ' the next click continues the same search. The deleted pair's selection is gone, so
        ' Button4 and Button6 wait for that click.
        Button3.Enabled = True
        Button3.BackColor = SystemColors.Control
        Button3.UseVisualStyleBackColor = True
        Button5.Enabled = True
        Button5.BackColor = SystemColors.Control
        Button5.UseVisualStyleBackColor = True
        Button4.Enabled = False
        Button6.Enabled = False
    End Sub

    Private Sub Display(Box As TextBox, Text As String)
        ' Both a line break and "\" end an entry, so this accepts box text and stored settings
        ' strings alike; a final separator is cut so no empty entry is added for it.
        Text = Text.Replace(vbCrLf, "\")
        If Text.EndsWith("\") Then Text = Text.Remove(Text.Length - 1, 1)
        Dim URL() As String = Text.Split("\")
        Form1.unDupArray(URL)
        Text = ""
        ' Every entry, the last included, is followed by vbCrLf, which is why Button3 and Button5
        ' drop an empty last split element.
        For Each sURL As String In URL
            Text &= sURL & vbCrLf       '文字列の追加
        Next
        ' The parameter Box hides the field Box; the target is picked by name, and the count shown
        ' is the array length after Form1.unDupArray.
        If Box.Name = "TextBox1" Then
            Label5.Text = URL.Length.ToString & "件"
            TextBox1.Text = Text
        ElseIf Box.Name = "TextBox2" Then
            Label6.Text = URL.Length.ToString & "件"
            TextBox2.Text = Text
        End If
    End Sub

    ''' <summary>Boxの中でEntryだけの行の先頭位置を返す。その行がなければ-1。</summary>
    Private Function LineIndexOf(Box As TextBox, Entry As String) As Integer
        ' Wrapping the text in breaks lets the first and last lines match like middle ones and
        ' stops a match inside a longer line; the added leading vbCrLf offsets the match's own, so
        ' "b" in "a<CRLF>b<CRLF>" gives 3, its index in Box.Text.
        Return (vbCrLf & Box.Text & vbCrLf).IndexOf(vbCrLf & Entry & vbCrLf)
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim Text1 As String = TextBox1.Text.Replace(vbCrLf, "\")
        Dim Text2 As String = TextBox2.Text.Replace(vbCrLf, "\")
        Dim urlA(), urlB() As String
        urlA = Text1.Split("\")
        ' The last split element is dropped when it is empty, after the line break that ends the
        ' text as Display writes it. For example, "a<CRLF>b<CRLF>" becomes {"a","b",""} and then
        ' {"a","b"}, while "a<CRLF>b" keeps both. An empty box gives an empty array.
        If urlA(urlA.Length - 1) = "" Then ReDim Preserve urlA(urlA.Length - 2)
        ' Both arrays are sorted with the same comparison, so the match of a later urlA entry lies
        ' after the last matched urlB index, which lets the inner loop start at PosB.
        Array.Sort(urlA)
        urlB = Text2.Split("\")
        If urlB(urlB.Length - 1) = "" Then ReDim Preserve urlB(urlB.Length - 2)
        Array.Sort(urlB)
        Dim I, J As Integer
        Dim Found As Boolean = False
        Button5.Enabled = False
        Button3.BackColor = Color.Yellow
        Compare = True
        ' After a shown hit, this steps past it: a hit at (2, 5) leaves the next scan starting at
        ' urlA(2) against urlB(6).
        If Done = 0 Then
            PosB += 1
        End If
        ' Past the end of the second list, the scan wraps to its first entry.
        If PosB = urlB.Length Then PosB = 0
        Found = False
        Done = 0
        For I = PosA To urlA.Length - 1
            For J = PosB To urlB.Length - 1
                ' Blank lines are skipped so they are never reported as common entries.
                If urlA(I) <> "" And urlB(J) <> "" And urlA(I) = urlB(J) Then
                    PosA = I
                    PosB = J
                    Same = urlA(I)
                    TextBox2.SelectionStart = LineIndexOf(TextBox2, urlB(J))
                    TextBox2.SelectionLength = urlB(J).Length
                    TextBox2.Focus()
                    TextBox2.ScrollToCaret()
                    ' TextBox1 takes focus last, matching Tfocus = 1.
                    TextBox1.SelectionStart = LineIndexOf(TextBox1, urlA(I))
                    TextBox1.SelectionLength = urlA(I).Length
                    TextBox1.Focus()
                    TextBox1.ScrollToCaret()
                    Tfocus = 1
                    Found = True
                    Button4.Enabled = True
                    Button6.Enabled = True
                    Exit For
                End If
            Next
            If Found = True Then Exit For
        Next
        ' No further common entry: the search ends, its state is reset and Button5 is usable
        ' again.
        If Found = False Then
            Button5.Enabled = True
            Button3.BackColor = SystemColors.Control
            Button3.UseVisualStyleBackColor = True
            PosA = 0
            PosB = 0
            Done = -1
            Button4.Enabled = False
            Button6.Enabled = False
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim Text1 As String = TextBox1.Text.Replace(vbCrLf, "\")
        Dim Text2 As String = TextBox2.Text.Replace(vbCrLf, "\")
        Dim urlA(), urlB() As String
        urlA = Text1.Split("\")
        If urlA(urlA.Length - 1) = "" Then ReDim Preserve urlA(urlA.Length - 2)
        Array.Sort(urlA)
        urlB = Text2.Split("\")
        If urlB(urlB.Length - 1) = "" Then ReDim Preserve urlB(urlB.Length - 2)
        Array.Sort(urlB)
        Dim I, J As Integer
        Dim Found As Boolean = False
        Button3.Enabled = False
        Button5.BackColor = Color.Yellow
        Compare = False
        Found = False
        ' Button5 scans the first list from PosCA first; a hit moves PosCA past it, wrapping to 0
        ' at the end.
        For I = PosCA To urlA.Length - 1
            If urlA(I) <> "" Then
                Belong1 = urlA(I)
                Belong2 = CheckBelong1(Belong1, urlA, urlB)
                If Belong2 <> "" Then
                    PosCA = I + 1
                    If PosCA = urlA.Length Then PosCA = 0
                    Same = urlA(I)
                    ' When Box = 1 Belong2 comes from the first list and may be missing from
                    ' TextBox2, which is then left with an empty selection.
                    If LineIndexOf(TextBox2, Belong2) > -1 Then
                        TextBox2.SelectionStart = LineIndexOf(TextBox2, Belong2)
                        TextBox2.SelectionLength = Belong2.Length
                    Else
                        TextBox2.SelectionLength = 0
                    End If
                    TextBox1.SelectionStart = LineIndexOf(TextBox1, Belong1)
                    TextBox1.SelectionLength = Belong1.Length
                    TextBox1.Focus()
                    TextBox1.ScrollToCaret()
                    Tfocus = 1
                    Found = True
                    Button4.Enabled = True
                    Button6.Enabled = True
                    Exit For
                End If
            End If
        Next
        If Found = False Then
            ' The first list is done, so its next scan starts over and the second list is scanned
            ' from PosCB.
            PosCA = 0
            For J = PosCB To urlB.Length - 1
                If urlB(J) <> "" Then
                    Belong2 = urlB(J)
                    Belong1 = CheckBelong2(Belong2, urlA, urlB)
                    If Belong1 <> "" Then
                        PosCB = J + 1
                        If PosCB = urlB.Length Then PosCB = 0
                        Same = urlB(J)
                        If LineIndexOf(TextBox1, Belong1) > -1 Then
                            TextBox1.SelectionStart = LineIndexOf(TextBox1, Belong1)
                            TextBox1.SelectionLength = Belong1.Length
                        Else
                            TextBox1.SelectionLength = 0
                        End If
                        TextBox2.SelectionStart = LineIndexOf(TextBox2, Belong2)
                        TextBox2.SelectionLength = Belong2.Length
                        TextBox2.Focus()
                        TextBox2.ScrollToCaret()
                        ' The B-side entry is focused, so Tfocus starts at 2.
                        Tfocus = 2
                        Found = True
                        Button4.Enabled = True
                        Button6.Enabled = True
                        Exit For
                    End If
                End If
            Next
        End If
        ' Neither list has another pair: both positions reset and Button3 is usable again.
        If Found = False Then
            Button3.Enabled = True
            Button5.BackColor = SystemColors.Control
            Button5.UseVisualStyleBackColor = True
            PosCA = 0
            PosCB = 0
            Button4.Enabled = False
            Button6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the related entry for URL from the first list, or "" if none. Tried in order: an
    ''' entry of urlB that starts with URL ("host" finds "host/page", Opposite = True); when there
    ''' is none, the prefix through the first "/" listed in urlA ("host/page" finds "host/", Box =
    ''' 1); or, for URL without a mid "/", another entry of urlA containing it ("host" finds
    ''' "sub.host", Box = 1).
    ''' </summary>
    Private Function CheckBelong1(URL As String, urlA() As String, urlB() As String) As String
        Dim I, J As Integer
        Dim SubStr As String
        Dim SuperStr As String = ""
        Belong1 = URL
        For III = 0 To urlB.Length - 1
            If urlB(III).StartsWith(URL) And urlB(III) <> URL Then
                SuperStr = urlB(III)
                Opposite = True
                J = 1
                Exit For
            End If
        Next
        ' J stays 0 when no entry of urlB started with URL.
        If J = 0 Then
            I = URL.IndexOf("/")
            ' This is true when the first "/" comes before the last character. "host/page" gives
            ' SubStr "host/", while "host/" and "host" go to the Else branch.
            If I > -1 And I < URL.Length - 1 Then
                SubStr = URL.Substring(0, URL.IndexOf("/") + 1)
                I = Array.IndexOf(urlA, SubStr)
                If I > -1 Then
                    If urlA(I) <> URL Then
                        SuperStr = SubStr
                        Opposite = False
                        Box = 1
                        J += 4
                    End If
                End If
            Else
                For III = 0 To urlA.Length - 1
                    If urlA(III).Contains(URL) And urlA(III) <> URL Then
                        SuperStr = urlA(III)
                        Opposite = False
                        Box = 1
                        J += 8
                        Exit For
                    End If
                Next
            End If
        End If
        Return SuperStr
    End Function

    ''' <summary>
    ''' Returns the related entry for URL from the second list, or "" if none. A mid "/" makes its
    ''' prefix through that "/" the result when urlA or urlB lists it; otherwise another entry of
    ''' urlB that contains URL is returned with Box = 2.
    ''' </summary>
    Private Function CheckBelong2(URL As String, urlA() As String, urlB() As String) As String
        Dim I, J As Integer
        Dim SubStr As String
        Dim SuperStr As String = ""
        Belong2 = URL
        I = URL.IndexOf("/")
        If I > -1 And I < URL.Length - 1 Then
            SubStr = URL.Substring(0, URL.IndexOf("/") + 1)
            If Array.IndexOf(urlA, SubStr) > -1 Then
                SuperStr = SubStr
                Opposite = True
                J += 2
            End If
            ' A prefix also listed in urlB overrides the urlA result, so the hit is treated as
            ' being within TextBox2 (Box = 2).
            I = Array.IndexOf(urlB, SubStr)
            If I > -1 Then
                If urlB(I) <> URL Then
                    SuperStr = SubStr
                    Opposite = False
                    Box = 2
                    J += 4
                End If
            End If
        Else
            For III = 0 To urlB.Length - 1
                If urlB(III).Contains(URL) And urlB(III) <> URL Then
                    SuperStr = urlB(III)
                    Opposite = False
                    Box = 2
                    J += 8
                    Exit For
                End If
            Next
        End If
        Return SuperStr
    End Function
End Class
