''' <summary>
''' Drives Form1's default instance through its controls and reads back the lists, text boxes and
''' files it produces. The constructor starts a timer that closes every other open form, which
''' records message box captions so each test can assert which messages appeared. Dispose clears the
''' default instance, so the next test's access builds a fresh form in its initial state. The file
''' tests point the working directory at a new temporary folder before clicking.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly Form1 As Form1
    ' A message box blocks its caller: this timer ticks inside its loop, keeps its caption and
    ' closes it.
    Private ReadOnly Closer As New Timer With {.Interval = 100}
    Private ReadOnly Captions As New List(Of String)

    Public Sub New()
        AddHandler Closer.Tick, Sub()
                                    ' ToList copies the forms first, because closing one changes
                                    ' OpenForms during the loop.
                                    For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If box IsNot Form1 Then
                                            Captions.Add(box.Text)
                                            box.Close()
                                        End If
                                    Next
                                End Sub
        Closer.Start()
        Form1 = Al_Baheth.My.MyProject.Forms.Form1
        Form1.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Closer.Dispose()
        ' Assigning Nothing to a My.Forms entry disposes the instance.
        Al_Baheth.My.MyProject.Forms.Form1 = Nothing
    End Sub

    <Fact>
    Public Sub StartedFormHoldsEverySurahWithTheFirstSelected()
        Assert.Equal(AppName, Form1.Text)
        Assert.Equal(114, Form1.ComboBox1.Items.Count)
        Assert.Equal("الناس", Form1.ComboBox1.Items(113))
        Assert.Equal(Enumerable.Range(1, 114), Form1.ComboBox2.Items.Cast(Of Integer))
        Assert.Equal(0, Form1.ComboBox1.SelectedIndex)
        Assert.Equal(0, Form1.ComboBox2.SelectedIndex)
    End Sub

    <Fact>
    Public Sub ChoosingASurahByNameOrNumberSetsItsVerseRange()
        ' Al-Fatiha is selected at start, so its range 1 to 7 is already filled in.
        Assert.Equal({"1", "7"}, {Form1.TextBox2.Text, Form1.TextBox3.Text})
        Form1.ComboBox1.SelectedItem = "البقرة"
        Assert.Equal({"1", "286"}, {Form1.TextBox2.Text, Form1.TextBox3.Text})
        Assert.Equal(2, Form1.ComboBox2.SelectedItem)
        Form1.ComboBox2.SelectedItem = 114
        Assert.Equal("الناس", Form1.ComboBox1.SelectedItem)
        ' Surah 114 has six verses.
        Assert.Equal("6", Form1.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub ShowListsEachVerseOfTheRangeFollowedByItsBreak()
        Form1.TextBox2.Text = "2"
        Form1.TextBox3.Text = "4"
        Form1.Button1.PerformClick()
        Assert.Equal({"الْحَمْدُ لِلَّهِ رَبِّ الْعَالَمِينَ", vbCrLf, "الرَّحْمَٰنِ الرَّحِيمِ", vbCrLf, "مَالِكِ يَوْمِ الدِّينِ", vbCrLf}, Form1.ListBox1.Items.Cast(Of String))
        Assert.Empty(Captions)
    End Sub

    <Fact>
    Public Sub SearchListsTheReferenceBeforeEachVerseHoldingTheWord()
        Form1.TextBox1.Text = "الرحمن"
        Form1.Button2.PerformClick()
        Assert.Equal({"سورةالفاتحة - آية رقم 1", "بِسْمِ اللَّهِ الرَّحْمَٰنِ الرَّحِيمِ", "سورةالفاتحة - آية رقم 3", "الرَّحْمَٰنِ الرَّحِيمِ"}, Form1.ListBox1.Items.Cast(Of String))
        Assert.Empty(Captions)
    End Sub

    <Fact>
    Public Sub SelectingALineShowsItWithTheWordHighlighted()
        Form1.TextBox1.Text = "الرحيم"
        Form1.Button1.PerformClick()
        ' Items 0, 2 and 4 are verses 1, 2 and 3 of the default range, so index 4 is verse 3.
        Form1.ListBox1.SelectedIndex = 4
        Dim rich As RichTextBox = Form1.RichTextBox1
        Assert.Equal("الرحمن الرحيم", rich.Text)
        ' The first word is six letters plus a space, so characters 7 to 12 are the second word.
        rich.Select(7, 6)
        Assert.Equal({Color.Red, Color.Yellow}, {rich.SelectionColor, rich.SelectionBackColor})
        rich.Select(0, 6)
        Assert.NotEqual(Color.Red, rich.SelectionColor)
    End Sub

    <Fact>
    Public Sub MissingVerseFileEndsInSrchayaMessageAndSearchListsNothing()
        Form1.ComboBox1.SelectedItem = "البقرة"
        Form1.Button1.PerformClick()
        ' The failed listing leaves ayachanged at 0, so the search exits before rebuilding the
        ' list.
        Assert.Equal(0, ayachanged)
        Form1.Button2.PerformClick()
        ' One message comes from each click, since both buttons call srchaya.
        Assert.Equal({AppName, AppName}, Captions)
        Assert.Empty(Form1.ListBox1.Items)
    End Sub

    ' Under MONO_IOMAP=all, c:\test and c:\muyassar are the folders c:/test and c:/muyassar of the
    ' working directory.
    Private Function NewWorkingDirectory() As String
        ' The random folder keeps each test's files apart, and its child is named c: for the
        ' mapping.
        Dim work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "c:")
        Directory.CreateDirectory(Path.Combine(work, "muyassar"))
        Directory.CreateDirectory(Path.Combine(work, "test"))
        Environment.CurrentDirectory = Path.GetDirectoryName(work)
        Return work
    End Function

    <Fact>
    Public Sub GatherThenSplitLeavesTheTextAndAtMostSevenPiecesInTest()
        Dim work As String = NewWorkingDirectory()
        ' The spaces around the text show that s1.txt receives it trimmed.
        File.WriteAllText(Path.Combine(work, "muyassar", "1.txt"), "  a+b+c+d+e+f+g+h  ")
        Form1.Button3.PerformClick()
        Form1.Button4.PerformClick()
        Assert.Equal({AppName, AppName}, Captions)
        Dim test As String = Path.Combine(work, "test")
        Assert.Equal("a+b+c+d+e+f+g+h", File.ReadAllText(Path.Combine(test, "s1.txt")))
        ' The text is cut at each plus sign and only the first seven pieces are written, so h gets
        ' no file.
        Assert.Equal({"a", "b", "c", "d", "e", "f", "g"}, Enumerable.Range(1, 7).Select(Function(i) File.ReadAllText(Path.Combine(test, i & ".txt"))))
        Assert.False(File.Exists(Path.Combine(test, "8.txt")))
    End Sub

    <Fact>
    Public Sub MissingTafsirFilesEndInTheExceptionMessage()
        Dim work As String = NewWorkingDirectory()
        Form1.Button3.PerformClick()
        Form1.Button4.PerformClick()
        ' Both clicks show a message with an empty caption and leave the test folder empty.
        Assert.Equal({"", ""}, Captions)
        Assert.Empty(Directory.GetFiles(Path.Combine(work, "test")))
    End Sub
End Class
