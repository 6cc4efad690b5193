' Tests of the main window, each through a real Main form that reads the shipped src/Lines.txt.
Public Class MainTests

    ''' <summary>
    ''' Showing the form raises its Load event, so whatever Main fills in when it loads is in place
    ''' before a test reads its controls; each caller disposes the form with Using.
    ''' </summary>
    Private Shared Function ShownMain() As Main
        Dim form As New Main()
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Each item is cast to String, so a list holding any other type of item would throw here
    ''' rather than compare unequal.
    ''' </summary>
    Private Shared Function Items(ByVal box As ListBox) As String()
        Return box.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub ProgramStartsAndStaysOpen()
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsApplication1.exe")
        ' The built program runs under mono with its path quoted, so a base directory containing
        ' spaces stays one argument; standard error is redirected so a crash message can go into
        ' the failure text.
        Dim info As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .RedirectStandardError = True}
        Using program As Process = Process.Start(info)
            ' WaitForExit returns True only if the process ended within five seconds, so staying
            ' open that long is the pass case, and Kill then ends it.
            If program.WaitForExit(5000) Then Assert.Fail("The program ended: " & program.StandardError.ReadToEnd())
            program.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub MainWindowListsTheGroups()
        Using form As Main = ShownMain()
            ' 27 groups are expected: "0-9" first, then the uppercase letters A to Z in order,
            ' with no separate lowercase groups.
            Dim expected As New List(Of String) From {"0-9"}
            For letter As Integer = AscW("A") To AscW("Z")
                expected.Add(ChrW(letter))
            Next
            Assert.Equal(expected, Items(form.ListBox1))
        End Using
    End Sub

    <Fact>
    Public Sub PickingAGroupListsItsLinesAndCount()
        Using form As Main = ShownMain()
            form.ListBox1.SelectedItem = "A"
            ' The expected order is not alphabetical, and lowercase "apricot" is in group A.
            Assert.Equal({"Apple", "apricot", "Almond"}, Items(form.ListBox2))
            Assert.Equal("3", form.Label2.Text)

            ' A group with no lines gives an empty list and a count of "0".
            form.ListBox1.SelectedItem = "D"
            Assert.Empty(form.ListBox2.Items)
            Assert.Equal("0", form.Label2.Text)
        End Using
    End Sub

    ' Digits share one group, letters of either case share their letter's group, and a blank line or
    ' one starting with anything else ("#hashtag") is in no group.
    <Fact>
    Public Sub EveryLineIsInTheGroupOfItsFirstCharacter()
        Using form As Main = ShownMain()
            Dim listed As New List(Of String)
            For Each group As String In Items(form.ListBox1)
                form.ListBox1.SelectedItem = group
                ' Each line is prefixed with its group, so the one flat list checks both which
                ' group a line is in and the order of groups and lines.
                listed.AddRange(Items(form.ListBox2).Select(Function(line) group & ":" & line))
            Next
            Assert.Equal({"0-9:42nd Street", "0-9:7 Seas", "A:Apple", "A:apricot", "A:Almond", "B:banana", "B:Banana bread",
                          "C:Cabin", "C:cherry", "C:Cyan", "Z:Zebra"}, listed)
        End Using
    End Sub

    <Fact>
    Public Sub PickingALineOrResultShowsIt()
        Using form As Main = ShownMain()
            form.ListBox1.SelectedItem = "C"
            ' Index 1 of group C is "cherry", the second of Cabin, cherry, Cyan.
            form.ListBox2.SelectedIndex = 1
            Assert.Equal("cherry", form.TextBox1.Text)

            form.TextBox2.Text = "cab"
            form.Button1.PerformClick()
            form.ListBox3.SelectedIndex = 0
            Assert.Equal("Cabin", form.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SearchFindsLinesOfThePickedGroupIgnoringCase()
        Using form As Main = ShownMain()
            ' No group is picked yet, so nothing is found even though lines contain "an".
            form.TextBox2.Text = "AN"
            form.Button1.PerformClick()
            Assert.Empty(form.ListBox3.Items)

            form.ListBox1.SelectedItem = "B"
            ' The earlier text "AN" is searched again and matches both B lines despite the case
            ' difference.
            form.Button1.PerformClick()
            Assert.Equal({"banana", "Banana bread"}, Items(form.ListBox3))

            ' The narrower term replaces the earlier results rather than adding to them.
            form.TextBox2.Text = "bread"
            form.Button1.PerformClick()
            Assert.Equal({"Banana bread"}, Items(form.ListBox3))
        End Using
    End Sub

    <Fact>
    Public Sub BlankSearchShowsAMessageAndNoResults()
        Using form As Main = ShownMain()
            form.ListBox1.SelectedItem = "B"
            form.TextBox2.Text = "an"
            ' This first search fills ListBox3, so the final check shows that the blank search
            ' emptied it.
            form.Button1.PerformClick()

            Dim dialogs As New List(Of Form)
            ' PerformClick blocks while a modal dialog is open; the timer ticks inside that
            ' dialog's message loop, closing every form other than the main one and recording it.
            Dim closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        ' OpenForms is copied first because closing a form changes
                                        ' that collection during the loop.
                                        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                            If open IsNot form Then dialogs.Add(open) : open.Close()
                                        Next
                                    End Sub
            closer.Start()
            ' Spaces alone count as a blank search.
            form.TextBox2.Text = "   "
            form.Button1.PerformClick()
            closer.Dispose()

            ' Exactly one dialog must have opened and been closed.
            Assert.Single(dialogs)
            Assert.Empty(form.ListBox3.Items)
        End Using
    End Sub
End Class
