' Drives Form1 under Xvfb: each test fails when one of the program's jobs breaks.
Public Class Form1Tests
    ''' <summary>
    ''' Two distinct timestamps, so two tabs get different names; the tab titles and saved file
    ''' names are built from their CStr forms.
    ''' </summary>
    Private Shared ReadOnly dates() As Date = {#1/2/2026 3:04:05 AM#, #12/31/2025 11:59:00 PM#}

    ''' <summary>
    ''' Runs act once, about 500 ms later, on the UI message loop. The code under test blocks in
    ''' Application.Run or a modal dialog, so the action must come from inside that loop. The timer
    ''' stops before act runs, so it fires only once.
    ''' </summary>
    Private Shared Sub Later(ByVal act As Action)
        Dim timer As New Timer With {.Interval = 500}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   act()
                               End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub StartOpensForm1()
        Dim opened As Form = Nothing
        Later(Sub()
                  ' The last open form is taken to be the one the entry point just showed; closing
                  ' it lets the entry point return.
                  opened = Application.OpenForms(Application.OpenForms.Count - 1)
                  opened.Close()
              End Sub)
        ' Runs the program's entry point with no arguments. It returns only after the form closes,
        ' so opened is set before the assert.
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        Assert.IsType(Of Form1)(opened)
    End Sub

    <Fact>
    Public Sub NewTabIsNamedByDateAndEmpty()
        Using form As New Form1
            form.Show()
            For Each d In dates
                form.DateTimePicker1.Value = d
                form.Button1.PerformClick()
            Next
            Assert.Equal(2, form.TabControl1.TabPages.Count)
            For k = 0 To 1
                Assert.Equal(CStr(dates(k)), form.TabControl1.TabPages(k).Text)
                ' The first control of each new page must be a RichTextBox that starts empty.
                Assert.Equal("", Assert.IsType(Of RichTextBox)(form.TabControl1.TabPages(k).Controls(0)).Text)
            Next
        End Using
    End Sub

    ' Answers the open dialog once it shows: with path in its file-name box, or Cancel when path is Nothing.
    Private Shared Sub Answer(ByVal path As String)
        Later(Sub()
                  Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                  If path Is Nothing Then
                      CType(dialog.CancelButton, Button).PerformClick()
                      Return
                  End If
                  ' The list grows while k walks it, so every nested control of the dialog is
                  ' reached, breadth first.
                  Dim all As New List(Of Control) From {dialog}
                  Dim k As Integer = 0
                  Do While k < all.Count
                      all.AddRange(all(k).Controls.Cast(Of Control))
                      k += 1
                  Loop
                  ' The file-name box is found as the first combo box whose text is "*.rtf".
                  all.OfType(Of ComboBox).First(Function(c) c.Text = "*.rtf").Text = path
                  CType(dialog.AcceptButton, Button).PerformClick()
              End Sub)
    End Sub

    <Fact>
    Public Sub OpenLoadsChosenFileAndCancelAddsNothing()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".rtf")
        File.WriteAllText(path, "{\rtf1\ansi read me\par}")
        Try
            Using form As New Form1
                form.Show()
                Answer(path)
                ' The click blocks while the dialog is open; the timer queued by Answer fills in
                ' the name and accepts from inside the dialog's loop.
                form.Button2.PerformClick()
                Assert.Equal(1, form.TabControl1.TabPages.Count)
                ' The expected title drops the first three and last four characters of the path.
                ' For example, "C:\tmp\a.rtf" (12 characters) gives Mid(path, 4, 5) = "tmp\a".
                Assert.Equal(Mid(path, 4, Len(path) - 7), form.TabControl1.TabPages(0).Text)
                Assert.Equal("read me", form.TabControl1.TabPages(0).Controls(0).Text.Trim())
                ' Cancelling must leave the tab count unchanged.
                Answer(Nothing)
                form.Button2.PerformClick()
                Assert.Equal(1, form.TabControl1.TabPages.Count)
            End Using
        Finally
            File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub CloseSavesEveryTab()
        ' A fresh folder is made current so that relative saves land in it. The finally block
        ' restores the old current directory.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim before As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(folder)
        Try
            Using empty As New Form1
                empty.Show()
                ' Closing with no tabs must write no files.
                empty.Button3.PerformClick()
            End Using
            Assert.Empty(Directory.GetFiles(folder))

            Using form As New Form1
                form.Show()
                For Each d In dates
                    form.DateTimePicker1.Value = d
                    form.Button1.PerformClick()
                    ' A new page is always the last one, so its RichTextBox gets the memo text.
                    form.TabControl1.TabPages(form.TabControl1.TabPages.Count - 1).Controls(0).Text = "memo " & CStr(d)
                Next
                ' A second tab of the first date must not overwrite the first tab's file.
                form.DateTimePicker1.Value = dates(0)
                form.Button1.PerformClick()
                form.TabControl1.TabPages(2).Controls(0).Text = "again"
                form.Button3.PerformClick()
            End Using
            ' Three tabs must give three files, so the second tab for the first date needs a name
            ' of its own.
            Assert.Equal(3, Directory.GetFiles(folder).Length)
            For Each d In dates
                Using rich As New RichTextBox
                    ' The expected path is "c:\" plus the date string with "/" and ":" turned into
                    ' "-", plus ".rtf".
                    rich.LoadFile("c:\" & CStr(d).Replace("/", "-").Replace(":", "-") & ".rtf")
                    Assert.Equal("memo " & CStr(d), rich.Text.TrimEnd())
                End Using
            Next
        Finally
            Directory.SetCurrentDirectory(before)
            ' The True flag deletes the folder recursively, along with the files the test wrote.
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class
