''' <summary>
''' Keeps a set of rich-text tabs. One button adds an empty tab titled with the picker's date,
''' another loads a chosen file into a new tab, and closing the form saves every tab as an .rtf file
''' in the root of C: named after the tab title. The counter cnt holds the index of the next tab, so
''' it matches only while tabs are added through these two handlers.
''' </summary>
Public Class Form1
    Private cnt As Integer = 0                      'タブの数（次のタブの番号）
    '新規タブを作成
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The date is turned into its string form, which becomes the tab title and, on closing,
        ' the file name.
        Dim tabname As String = DateTimePicker1.Value
        TabControl1.TabPages.Add(tabname)                   '新しいタブ
        Dim rich As New RichTextBox         'テキストボックス
        With rich
            .Location = New Point(10, 10)
            .Size = New Size(350, 230)
            .Text = ""                  '空白文字入力
        End With
        ' cnt addresses the tab just added only if every earlier tab was also counted.
        TabControl1.TabPages.Item(cnt).Controls.Add(rich)   'タブの中にテキストボックスを入れる
        cnt += 1                                            '次のタブの番号になる
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim s As String = ""
        Dim filename As String = ""
        '　ファイル名を選択する
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            s = OpenFileDialog1.FileName
            ' Mid skips three leading and four trailing characters, e.g. "c:\memo.rtf" (11
            ' characters) gives Mid(s, 4, 4) = "memo".
            filename = Mid(s, 4, Len(s) - 7)
            Dim rich As New RichTextBox         'テキストボックス
            With rich
                .Location = New Point(10, 10)
                .Size = New Size(350, 230)
            End With
            ' LoadFile with only a path reads the file as rich text.
            rich.LoadFile(s)                                    'ファイルからの読みだし
            TabControl1.TabPages.Add(filename)                  '新しいタブの作成
            TabControl1.TabPages.Item(cnt).Controls.Add(rich)   'タブの中にテキストボックスを入れる
            cnt += 1                                            'タブの数を増加
        End If

    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim fn As String = "" 'タブの名称からファイル名を作る
        Dim names As New List(Of String)  '保存したファイル名
        Dim k As Integer = 0
        Dim m As Integer = TabControl1.TabPages.Count()
        If m <> 0 Then
            For k = 0 To m - 1
                ' Each tab's first control is the RichTextBox that one of the handlers put there.
                Dim rich As RichTextBox = CType(TabControl1.TabPages(k).Controls(0), RichTextBox)
                fn = TabControl1.TabPages(k).Text
                ' A "/" from the date title would be read as a folder separator.
                fn = Replace(fn, "/", "-")
                fn = Replace(fn, ":", "-")        ':は使えないので-にする
                ' A tab whose name an earlier tab took gets its index added, so it keeps a file of its own.
                If names.Contains(fn) Then fn = fn & "-" & k
                names.Add(fn)
                ' SaveFile replaces any existing file of the same name.
                fn = "c:\" & fn & ".rtf"
                rich.SaveFile(fn, RichTextBoxStreamType.RichText)
            Next
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()                                              'フォームをクローズする
    End Sub
End Class
