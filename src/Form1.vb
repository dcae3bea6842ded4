''' <summary>
''' Wires the window's controls to shared routines: loading sets the caption and fills both surah
''' lists, and picking a surah by name or by number keeps the two boxes on one index and runs Aya.
''' The list box holds a verse range or search hits, and a selected line is shown with the search
''' word highlighted.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = AppName
        fillsour()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Aya()
        ' Setting ComboBox2 fires its handler, which writes the same index back; an unchanged
        ' index raises no event, so the exchange stops after one round.
        ComboBox2.SelectedIndex = ComboBox1.SelectedIndex
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' A choice by number reaches Aya only through this assignment.
        ComboBox1.SelectedIndex = ComboBox2.SelectedIndex
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        srchaya()
    End Sub

    ' srchaya lists each verse line followed by its vbCrLf item, so verse k of the range sits at
    ' position 2k. The list is then rebuilt with chkaya's reference before each verse that holds
    ' the word, the vowel marks stripped on both sides.
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        srchaya()
        ' Any value but 2 ends the search with whatever srchaya left listed; a missing verse file
        ' leaves it at 0.
        If ayachanged <> 2 Then Exit Sub
        Dim word As String = DECODE(Trim(TextBox1.Text))
        Dim verses As New List(Of String)
        For k As Integer = 0 To ListBox1.Items.Count - 1 Step 2
            verses.Add(ListBox1.Items(k))
        Next
        ListBox1.Items.Clear()
        ' check and ayano are set here for chkaya, which is called below with no arguments.
        check = ComboBox1.SelectedIndex + 1
        ayano = Val(TextBox2.Text)
        For Each verse As String In verses
            If DECODE(verse).Contains(word) Then
                chkaya()
                ListBox1.Items.Add(verse)
            End If
            ' ayano advances for every verse, matched or not, so it tracks the verse at hand: in
            ' Al-Fatiha, range 1 to 7, the word الرحمن matches verses 1 and 3.
            ayano = ayano + 1
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        RichTextBox1.Text = ListBox1.SelectedItem
        highlight(DECODE(Trim(TextBox1.Text)), RichTextBox1)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        addfiles()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        splittafser()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        comparewords()
    End Sub
End Class
