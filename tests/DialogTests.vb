Imports Sniper

''' <summary>
''' Every test body runs through Run on the shared UI thread; Answer must be armed before the call
''' that opens the modal dialog it handles.
''' </summary>
Public Class DialogTests
    <Fact>
    Public Sub MainWindow_OpensRegistrationFirst_AndKeepsItsSettings()
        Run(Sub()
                Settings.LocationX = 40
                Settings.LocationY = 30
                Settings.debugBox = True
                Dim Shown As Boolean
                ' Load opens Form5 modally, so the answer is armed before Show; Button2 closes it
                ' as a trial.
                Answer(Of Form5)(Sub(f)
                                     Shown = True
                                     f.Button2.PerformClick()
                                 End Sub)
                MainForm.Show()
                Assert.True(Shown)
                Assert.False(Settings.Permission)
                Assert.Equal(New Drawing.Point(40, 30), MainForm.Location)
                Assert.True(MainForm.CheckBox1.Checked)
                MainForm.CheckBox1.Checked = False
                MainForm.Location = New Drawing.Point(50, 60)
                ' Closing raises FormClosing, which copies the current window values back into
                ' Settings.
                MainForm.Close()
                Assert.False(Settings.debugBox)
                Assert.Equal(50, Settings.LocationX)
                Assert.Equal(60, Settings.LocationY)
            End Sub)
    End Sub

    <Fact>
    Public Sub Form4_OpensFromMainWindow_AndSavesBothLists()
        Run(Sub()
                ' The repeated "a" is shown once, counted as 3件, and saved deduplicated as a\b\c.
                Settings.Avoid = "a\b\a\c"
                Settings.Avoid2 = "x\y"
                Dim Seen As String = Nothing
                Answer(Of Form4)(Sub(f)
                                     Seen = f.TextBox1.Text & "|" & f.Label5.Text & "|" & f.Label6.Text
                                     f.TextBox2.Text &= "z" & vbCrLf
                                     f.Button1.PerformClick()
                                 End Sub)
                ShowMain().Button3.PerformClick()
                Assert.Equal("a" & vbCrLf & "b" & vbCrLf & "c" & vbCrLf & "|3件|2件", Seen)
                Assert.Equal("a\b\c", Settings.Avoid)
                Assert.Equal("x\y\z", Settings.Avoid2)

                Answer(Of Form4)(Sub(f)
                                     f.TextBox1.Text = "other" & vbCrLf
                                     ' Button2 discards the edit, so Avoid keeps its saved value.
                                     f.Button2.PerformClick()
                                 End Sub)
                MainForm.Button3.PerformClick()
                Assert.Equal("a\b\c", Settings.Avoid)
            End Sub)
    End Sub

    <Fact>
    Public Sub Form4_SavesLinesTypedWithEnter_AsEntries()
        Run(Sub()
                Answer(Of Form4)(Sub(f)
                                     f.TextBox2.Text = "y"
                                     ' The caret is placed after "y", so the Enter key's line
                                     ' break splits "y" from the "z" typed next.
                                     f.TextBox2.Select(1, 0)
                                     ' Enter as the box gets it from the keyboard: a WM_CHAR message of vbCr.
                                     GetType(TextBox).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                         Invoke(f.TextBox2, {Message.Create(f.TextBox2.Handle, &H102, New IntPtr(13), IntPtr.Zero)})
                                     f.TextBox2.SelectedText = "z"
                                     f.Button1.PerformClick()
                                 End Sub)
                ShowMain().Button3.PerformClick()
                Assert.Equal("y\z", Settings.Avoid2)
            End Sub)
    End Sub

    <Fact>
    Public Sub Settings_SavedUnchanged_LoadBackAsTheirDefaults()
        Run(Sub()
                Try
                    Dim X = Settings.LocationX
                    Settings.Save()
                    Settings.Reload()
                    ' These were never assigned, so they load back as defaults only because the
                    ' SettingsSaving handler writes every user setting.
                    Assert.Equal("2ch\5ch\wikipedia\twitter\google\lotus.kuee", Settings.Avoid)
                    Assert.Equal("KeyWordを入力", Settings.KeyWord)
                Finally
                    ' Monoの設定ファイル（user.config）を消し、ほかのテストが読む既定値に戻す。
                    File.Delete(CStr(GetType(Configuration.LocalFileSettingsProvider).Assembly.GetType("System.Configuration.CustomizableFileSettingsProvider").
                                     GetProperty("UserLocalFullPath", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)))
                End Try
            End Sub)
    End Sub

    Private Function OpenForm4(Avoid As String, Avoid2 As String) As Form4
        Settings.Avoid = Avoid
        Settings.Avoid2 = Avoid2
        Dim Editor As New Form4
        ' The editor is shown modelessly, so the test can drive its buttons directly.
        Editor.Show()
        Return Editor
    End Function

    <Fact>
    Public Sub Form4_Duplicates_AreFoundMovedBetweenAndDeleted()
        Run(Sub()
                Dim f = OpenForm4("a.com\b.com\c.com", "xb.com\d.com")
                ' 最後の行を改行なしで書き足す。
                f.TextBox2.Text &= "b.com"
                f.Button3.PerformClick()
                Assert.Equal("b.com", f.TextBox1.SelectedText)
                ' 15 is the length of "xb.com"+CRLF (8) plus "d.com"+CRLF (7), the start of the
                ' appended b.com; xb.com is not taken as its duplicate.
                Assert.Equal(15, f.TextBox2.SelectionStart)
                Assert.Equal("b.com", f.TextBox2.SelectedText)
                Assert.True(f.Button6.Enabled)
                f.Button4.PerformClick()
                f.Button6.PerformClick()
                f.Button6.PerformClick()
                ' Only list 2's b.com line is removed; list 1 keeps its b.com.
                Assert.Equal("xb.com" & vbCrLf & "d.com" & vbCrLf, f.TextBox2.Text)
                Assert.Contains("b.com", f.TextBox1.Text)
                f.Button3.PerformClick()
                ' With no duplicate left, delete is disabled and the next search button is
                ' enabled.
                Assert.False(f.Button6.Enabled)
                Assert.True(f.Button5.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub Form4_SubordinateEntries_InEitherList_AreFoundAndDeleted()
        Run(Sub()
                ' "host/" in list 1 covers "host/page" in list 2, and both are selected.
                Dim f = OpenForm4("host/\x.com", "host/page")
                f.Button5.PerformClick()
                Assert.Equal("host/", f.TextBox1.SelectedText)
                Assert.Equal("host/page", f.TextBox2.SelectedText)
                f.Button4.PerformClick()
                f.Button6.PerformClick()
                ' Deleting the only line of list 2 leaves a single CRLF.
                Assert.Equal(vbCrLf, f.TextBox2.Text)

                ' Subordinate entries are also found within one list.
                f = OpenForm4("host/\host/page", "")
                f.Button5.PerformClick()
                Assert.Equal("host/", f.TextBox1.SelectedText)
                f.Button4.PerformClick()
                Assert.Equal("host/page", f.TextBox1.SelectedText)
                f.Button6.PerformClick()
                Assert.Equal("host/" & vbCrLf, f.TextBox1.Text)

                ' 「/」のない項目は、含む項目と比べる。一覧1でも一覧2でも。
                f = OpenForm4("google\mail.google.com", "yahoo\news.yahoo")
                f.Button5.PerformClick()
                f.Button4.PerformClick()
                Assert.Equal("mail.google.com", f.TextBox1.SelectedText)
                f.Button5.PerformClick()
                f.Button4.PerformClick()
                Assert.Equal("news.yahoo", f.TextBox2.SelectedText)
            End Sub)
    End Sub

    <Fact>
    Public Sub Form5_RefusesShortIdAndWrongPassword_AndClosesAsTrial()
        Run(Sub()
                Settings.TextBoxZ = "kept"
                Dim f As New Form5
                f.Show()
                f.TextBox1.Text = "abcd"
                f.Button1.PerformClick()
                ' An ID of 4 characters is refused before the password is checked.
                Assert.Equal("IDの文字数は5～20文字です", f.Label6.Text)
                f.TextBox1.Text = "abcde"
                f.TextBox2.Text = "wrong"
                f.Button1.PerformClick()
                Assert.Equal("入力のパスワードが違います", f.Label6.Text)
                ' A wrong password clears the password box and leaves Permission false.
                Assert.Equal("", f.TextBox2.Text)
                Assert.False(Settings.Permission)
                ' Closing as a trial keeps the ID in TextBoxD and empties TextBoxZ.
                f.Button2.PerformClick()
                Assert.Equal("abcde", Settings.TextBoxD)
                Assert.Equal("", Settings.TextBoxZ)
                Assert.False(Settings.Permission)
            End Sub)
    End Sub

    Private Function OpenForm7(ParamArray Order() As String) As Form7
        ' Form7 reads its request from Tag in the same "^|" form that Form1.Ask builds.
        Dim Dialog As New Form7 With {.Tag = String.Join("^|", Order)}
        Dialog.Show()
        Return Dialog
    End Function

    <Fact>
    Public Sub Form7_Input_ReturnsTypedTextOrEmptyOnCancel()
        Run(Sub()
                Dim f = OpenForm7("Input", "検索", "キーワード", "start", "OkCan", "Input", "False")
                Assert.Equal("start", f.TextBox1.Text)
                f.TextBox1.Text = "typed"
                f.Button1.PerformClick()
                Assert.Equal("typed", f.Tag)
                f = OpenForm7("Input", "検索", "キーワード", "start", "OkCan", "Input", "False")
                f.Button2.PerformClick()
                ' Cancel sets Tag to "".
                Assert.Equal("", f.Tag)
            End Sub)
    End Sub

    <Fact>
    Public Sub Form7_Tag3_CutsPatternAndMarksFullLayer()
        Run(Sub()
                Dim f = OpenForm7("Tag3", "忌避登録", "URL", "host/dir/page.html", "OkCan", "Question", "True")
                ' Tag3 first offers only the host part; RadioButton2 widens it to the directory.
                Assert.Equal("host/", f.TextBox1.Text)
                f.RadioButton2.Checked = True
                Assert.Equal("host/dir/", f.TextBox1.Text)
                f.CheckBox1.Checked = True
                f.Button1.PerformClick()
                ' The checkbox adds the 〇 mark that RegisterAvoid sends to Avoid.
                Assert.Equal("〇host/dir/", f.Tag)
            End Sub)
    End Sub

    <Fact>
    Public Sub Form7_Message_HidesTextBoxAndReturnsOK()
        Run(Sub()
                Dim f = OpenForm7("Message", "検索", "見つかりません", "", "", "Information", "False")
                Assert.False(f.TextBox1.Visible)
                Assert.False(f.Button2.Visible)
                f.Button1.PerformClick()
                ' Message mode hides the input box and cancel button and answers "OK".
                Assert.Equal("OK", f.Tag)
            End Sub)
    End Sub

    <Fact>
    Public Sub GetWord_DecryptsWhatItEncrypts_AndRefusesBadIds()
        Dim Word As New GetWord
        ' A string encrypted with key "abcde" decrypts back to itself with that key.
        Assert.Equal("123456", Word.DecryptString(Word.EncryptString("123456", "abcde"), "abcde"))
        Word.ID = "abcd"
        Assert.Equal("too Short ID", Word.Pass())
        Word.ID = New String("a"c, 21)
        Assert.Equal("too Long ID", Word.Pass())
        Word.ID = "abc*de"
        ' IDs under 5 or over 20 characters, or containing '*', get the error strings asserted
        ' here.
        Assert.Equal("Invvalid ID", Word.Pass())
    End Sub
End Class
