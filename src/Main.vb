' A form that reads Lines.txt once when it loads, sorts the lines into 27 arrays (one for all
' digits and one for each letter A to Z), and lets the user browse and search them. Choosing a
' group in ListBox1 fills ListBox2 with that group's lines and puts their count in Label2. Button1
' searches only the group selected in ListBox1 and puts the matches in ListBox3. Picking a line in
' either ListBox2 or ListBox3 copies it into TextBox1. The arrays are shared state that later
' handlers only read, so they hold useful data only once Main_Load has run.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the lines whose first character is a digit, in file order; Main_Load leaves it as an
    ''' empty array, not Nothing, when no line qualifies.
    ''' </summary>
    Private ZeroToNineArray() As String
    ''' <summary>
    ''' Each letter array holds, in file order, the lines that start with that letter in either
    ''' case, and is empty rather than Nothing when there are none.
    ''' </summary>
    Private AArray() As String
    Private BArray() As String
    Private CArray() As String
    Private DArray() As String
    Private EArray() As String
    Private FArray() As String
    Private GArray() As String
    Private HArray() As String
    Private IArray() As String
    Private JArray() As String
    Private KArray() As String
    Private LArray() As String
    Private MArray() As String
    Private NArray() As String
    Private OArray() As String
    Private PArray() As String
    Private QArray() As String
    Private RArray() As String
    Private SArray() As String
    Private TArray() As String
    Private UArray() As String
    Private VArray() As String
    Private WArray() As String
    Private XArray() As String
    Private YArray() As String
    Private ZArray() As String

    ''' <summary>
    ''' TextBox1 is the shared detail box written by both the ListBox2 and ListBox3 handlers, so it
    ''' shows whichever list was clicked last.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox

    ''' <summary>
    ''' Fills the group arrays from Lines.txt in the program's folder, one entry a line, in file
    ''' order. A line starting with a digit goes to "0-9", one starting with a letter to that letter's
    ''' group whatever its case, and any other line to no group.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All ten digit keys point to the same Digits list, which merges them into one group,
        ' while each letter key gets its own list.
        Dim Groups As New Dictionary(Of Char, List(Of String))
        Dim Digits As New List(Of String)
        For Each Key As Char In "0123456789"
            ' Because Digits is shared, lines "7 Seas" and "3 Days" both land in Digits, in the
            ' order they appear in the file.
            Groups(Key) = Digits
        Next
        For Each Key As Char In "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
            Groups(Key) = New List(Of String)
        Next

        ' Group is only the output slot for TryGetValue and is overwritten on every line.
        Dim Group As List(Of String) = Nothing
        ' The file is looked up next to the executable, not in the working directory; ReadAllLines
        ' throws if it is missing, and nothing here catches that.
        For Each Line As String In System.IO.File.ReadAllLines(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Lines.txt"))
            ' The empty check comes first because Line(0) would throw on "". Only the first
            ' character counts, with no trimming, so " apple" and "-x" match no key and are
            ' dropped, while "apple" becomes key 'A'.
            If Line <> "" AndAlso Groups.TryGetValue(Char.ToUpperInvariant(Line(0)), Group) Then Group.Add(Line)
        Next

        ' ToArray takes a snapshot, so the arrays do not change after this even though the lists
        ' go out of scope.
        ZeroToNineArray = Digits.ToArray()
        AArray = Groups("A"c).ToArray()
        BArray = Groups("B"c).ToArray()
        CArray = Groups("C"c).ToArray()
        DArray = Groups("D"c).ToArray()
        EArray = Groups("E"c).ToArray()
        FArray = Groups("F"c).ToArray()
        GArray = Groups("G"c).ToArray()
        HArray = Groups("H"c).ToArray()
        IArray = Groups("I"c).ToArray()
        JArray = Groups("J"c).ToArray()
        KArray = Groups("K"c).ToArray()
        LArray = Groups("L"c).ToArray()
        MArray = Groups("M"c).ToArray()
        NArray = Groups("N"c).ToArray()
        OArray = Groups("O"c).ToArray()
        PArray = Groups("P"c).ToArray()
        QArray = Groups("Q"c).ToArray()
        RArray = Groups("R"c).ToArray()
        SArray = Groups("S"c).ToArray()
        TArray = Groups("T"c).ToArray()
        UArray = Groups("U"c).ToArray()
        VArray = Groups("V"c).ToArray()
        WArray = Groups("W"c).ToArray()
        XArray = Groups("X"c).ToArray()
        YArray = Groups("Y"c).ToArray()
        ZArray = Groups("Z"c).ToArray()
    End Sub

    ''' <summary>
    ''' The strings tested here must match ListBox1's item text exactly. A selection that matches
    ''' none of them leaves ListBox2 and Label2 as they were.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedItem = "0-9" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(ZeroToNineArray)
            ' Label2 receives the Integer count, which is converted to text, so a group of 12
            ' lines shows "12".
            Label2.Text = ZeroToNineArray.Length
        ElseIf ListBox1.SelectedItem = "A" Then
            ListBox2.Items.Clear()
            Label2.Text = AArray.Length
            ListBox2.Items.AddRange(AArray)
        ElseIf ListBox1.SelectedItem = "B" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(BArray)
            Label2.Text = BArray.Length
        ElseIf ListBox1.SelectedItem = "C" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(CArray)
            Label2.Text = CArray.Length
        ElseIf ListBox1.SelectedItem = "D" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(DArray)
            Label2.Text = DArray.Length
        ElseIf ListBox1.SelectedItem = "E" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(EArray)
            Label2.Text = EArray.Length
        ElseIf ListBox1.SelectedItem = "F" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(FArray)
            Label2.Text = FArray.Length
        ElseIf ListBox1.SelectedItem = "G" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(GArray)
            Label2.Text = GArray.Length
        ElseIf ListBox1.SelectedItem = "H" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(HArray)
            Label2.Text = HArray.Length
        ElseIf ListBox1.SelectedItem = "I" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(IArray)
            Label2.Text = IArray.Length
        ElseIf ListBox1.SelectedItem = "J" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(JArray)
            Label2.Text = JArray.Length
        ElseIf ListBox1.SelectedItem = "K" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(KArray)
            Label2.Text = KArray.Length
        ElseIf ListBox1.SelectedItem = "L" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(LArray)
            Label2.Text = LArray.Length
        ElseIf ListBox1.SelectedItem = "M" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(MArray)
            Label2.Text = MArray.Length
        ElseIf ListBox1.SelectedItem = "N" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(NArray)
            Label2.Text = NArray.Length
        ElseIf ListBox1.SelectedItem = "O" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(OArray)
            Label2.Text = OArray.Length
        ElseIf ListBox1.SelectedItem = "P" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(PArray)
            Label2.Text = PArray.Length
        ElseIf ListBox1.SelectedItem = "Q" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(QArray)
            Label2.Text = QArray.Length
        ElseIf ListBox1.SelectedItem = "R" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(RArray)
            Label2.Text = RArray.Length
        ElseIf ListBox1.SelectedItem = "S" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(SArray)
            Label2.Text = SArray.Length
        ElseIf ListBox1.SelectedItem = "T" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(TArray)
            Label2.Text = TArray.Length
        ElseIf ListBox1.SelectedItem = "U" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(UArray)
            Label2.Text = UArray.Length
        ElseIf ListBox1.SelectedItem = "V" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(VArray)
            Label2.Text = VArray.Length
        ElseIf ListBox1.SelectedItem = "W" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(WArray)
            Label2.Text = WArray.Length
        ElseIf ListBox1.SelectedItem = "X" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(XArray)
            Label2.Text = XArray.Length
        ElseIf ListBox1.SelectedItem = "Y" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(YArray)
            Label2.Text = YArray.Length
        ElseIf ListBox1.SelectedItem = "Z" Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(ZArray)
            Label2.Text = ZArray.Length
        End If
    End Sub

    ''' <summary>
    ''' The selected Object is converted to text for TextBox1. If ListBox2's selection is cleared,
    ''' SelectedItem is Nothing.
    ''' </summary>
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        TextBox1.Text = ""
        TextBox1.Text = ListBox2.SelectedItem
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    ' Функция для получения текущего массива на основе выбранного элемента ListBox1

    Private Function GetCurrentArray() As String()
        ' This returns early so ToString is never called on a missing selection.
        If ListBox1.SelectedItem Is Nothing Then
            Return Nothing
        End If

        ' Преобразуем ListBox1.SelectedItem в строку
        Dim selectedItem As String = ListBox1.SelectedItem.ToString()

        ' This mapping must stay in step with ListBox1_SelectedIndexChanged so that the search
        ' covers the same group ListBox2 shows. It returns the field's array itself rather than a
        ' copy.
        If selectedItem = "0-9" Then
            Return ZeroToNineArray
        ElseIf selectedItem = "A" Then
            Return AArray
        ElseIf selectedItem = "B" Then
            Return BArray
        ElseIf selectedItem = "C" Then
            Return CArray
        ElseIf selectedItem = "D" Then
            Return DArray
        ElseIf selectedItem = "E" Then
            Return EArray
        ElseIf selectedItem = "F" Then
            Return FArray
        ElseIf selectedItem = "G" Then
            Return GArray
        ElseIf selectedItem = "H" Then
            Return HArray
        ElseIf selectedItem = "I" Then
            Return IArray
        ElseIf selectedItem = "J" Then
            Return JArray
        ElseIf selectedItem = "K" Then
            Return KArray
        ElseIf selectedItem = "L" Then
            Return LArray
        ElseIf selectedItem = "M" Then
            Return MArray
        ElseIf selectedItem = "N" Then
            Return NArray
        ElseIf selectedItem = "O" Then
            Return OArray
        ElseIf selectedItem = "P" Then
            Return PArray
        ElseIf selectedItem = "Q" Then
            Return QArray
        ElseIf selectedItem = "R" Then
            Return RArray
        ElseIf selectedItem = "S" Then
            Return SArray
        ElseIf selectedItem = "T" Then
            Return TArray
        ElseIf selectedItem = "U" Then
            Return UArray
        ElseIf selectedItem = "V" Then
            Return VArray
        ElseIf selectedItem = "W" Then
            Return WArray
        ElseIf selectedItem = "X" Then
            Return XArray
        ElseIf selectedItem = "Y" Then
            Return YArray
        ElseIf selectedItem = "Z" Then
            Return ZArray
        Else
            Return Nothing ' Если выбор неизвестен
        End If
    End Function

    ''' <summary>
    ''' The results list is cleared before any checks, so old matches disappear even when the search
    ''' stops early.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Очистка ListBox3
        ListBox3.Items.Clear()

        ' Получение текста для поиска из TextBox2
        Dim searchText As String = TextBox2.Text.Trim().ToLower()
        ' Проверка на пустой ввод
        If String.IsNullOrEmpty(searchText) Then
            ' The message shows only for blank or whitespace-only input. ListBox3 is already empty
            ' at this point.
            MessageBox.Show("Введите текст для поиска")
            Return
        End If

        ' Получение текущего массива для поиска
        Dim currentArray As String() = GetCurrentArray()

        ' Проверка на наличие массива
        If currentArray IsNot Nothing Then
            ' A missing or unknown group makes currentArray Nothing, so ListBox3 simply stays
            ' empty without a message. The search reads the stored array rather than ListBox2's
            ' items.
            For Each item As String In currentArray
                ' Both sides are lowercased, so the match is a case-insensitive substring test.
                ' For example, input "  Ab " becomes "ab" and matches "Cabin" through "cabin".
                ' Matches keep file order.
                If item.ToLower().Contains(searchText) Then
                    ' Добавление элемента в ListBox3, если он содержит searchText
                    ListBox3.Items.Add(item)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the ListBox2 handler, so a search hit goes into the same TextBox1.
    ''' </summary>
    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged
        TextBox1.Text = ""
        TextBox1.Text = ListBox3.SelectedItem
    End Sub
End Class
