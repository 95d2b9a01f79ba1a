Imports System.IO
Imports System.Linq
Imports Xunit

Public Class TestJobTests
    Inherits FormTest

    Public Sub New()
        ' Six rows give three pairs: English/Verbs with ids 1 to 3, English/Nouns with ids 4 and
        ' 6, and German/Artikel with id 5, so the ids of a pair need not be consecutive.
        Execute("INSERT INTO olletest VALUES " &
                "(1,'English','Verbs','Past of go?','went','goed','gone','going'), (2,'English','Verbs','Past of see?','saw','seed','seen','sees'), " &
                "(3,'English','Verbs','Past of eat?','ate','eated','eaten','eats'), (4,'English','Nouns','Plural of mouse?','mice','mouses','mices','mouse'), " &
                "(5,'German','Artikel','Haus?','das','der','die','den'), (6,'English','Nouns','Plural of foot?','feet','foots','feets','foot')")
    End Sub

    ''' <summary>
    ''' These are the four answer buttons, in the order Option0 to Option3.
    ''' </summary>
    Private Shared Function Options(ByVal test As Test) As OpenNETCF.Windows.Forms.Button2()
        Return {test.Option0, test.Option1, test.Option2, test.Option3}
    End Function

    Private Shared Sub Answer(ByVal test As Test, ByVal text As String)
        ' Single throws unless exactly one button shows that text, so an answer missing from the
        ' options fails the test.
        Options(test).Single(Function(b) b.Text = text).PerformClick()
    End Sub

    Private Shared Function StartNew() As Choose
        MainMenu().StartNewButton.PerformClick()
        Return Shown(Of Choose)()
    End Function

    ''' <summary>
    ''' The rows that the Start new screen lists, as language/topic.
    ''' </summary>
    Private Shared Function Pairs(ByVal choose As Choose) As List(Of String)
        ' The grid's source is a DataView whose first two columns are the language and the topic.
        Return CType(choose.DataGrid1.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) CStr(r(0) & "/" & r(1))).ToList()
    End Function

    ''' <summary>
    ''' Clicks the row of that language and topic on the Start new screen.
    ''' </summary>
    Private Shared Function Open(ByVal choose As Choose, ByVal pair As String) As Test
        Return Tap(choose, Pairs(choose).IndexOf(pair))
    End Function

    ''' <summary>
    ''' Taps that row of the Start new screen.
    ''' </summary>
    Private Shared Function Tap(ByVal choose As Choose, ByVal row As Integer) As Test
        ' Setting the current cell selects the row and OnClick then acts as the tap, so the
        ' screen's click handling must take the row from the current cell.
        choose.DataGrid1.CurrentCell = New DataGridCell(row, 0)
        Raise(choose.DataGrid1, "OnClick", EventArgs.Empty)
        Return Shown(Of Test)()
    End Function

    <Fact()> Public Sub StartNewListsEachPairAndARowOpensItsTest()
        Dim choose As Choose = StartNew()
        ' Six rows give three distinct pairs. The list is sorted because the grid's order is not
        ' under test.
        Assert.Equal({"English/Nouns", "English/Verbs", "German/Artikel"}, Pairs(choose).OrderBy(Function(p) p))

        Dim test As Test = Open(choose, "English/Nouns")
        Assert.Equal({"English", "Nouns"}, {SelectedLanguage, SelectedTopic})
        Assert.Equal("Plural of mouse?", test.Ques.Text)
        ' English/Nouns holds ids 4 and 6, hence two questions, starting with id 4.
        Assert.Equal("Question: 1/2 Correct: 0", test.StatusBar1.Text)
    End Sub

    <Fact()> Public Sub TapBelowThePairsOpensTheLastPair()
        Dim choose As Choose = StartNew()
        Dim listed As List(Of String) = Pairs(choose)
        ' Row listed.Count lies one past the last listed pair, and such a tap opens the test of
        ' the last pair.
        Dim test As Test = Tap(choose, listed.Count)
        Assert.Equal(listed.Last(), SelectedLanguage & "/" & SelectedTopic)
        Assert.StartsWith("Question: 1/", test.StatusBar1.Text)
    End Sub

    <Fact()> Public Sub EmptyOrUnreadableDatabaseListsNoPairAndATapOpensNoTest()
        Execute("DELETE FROM olletest")
        Dim choose As Choose = StartNew()
        Assert.Empty(Pairs(choose))
        ' A tap on an empty list must neither open a test nor throw.
        Raise(choose.DataGrid1, "OnClick", EventArgs.Empty)
        choose.Close()

        Dim menu As Welcome = Shown(Of Welcome)()
        ' With the file gone, opening the database fails, because the stub connection is made with
        ' FailIfMissing, and the screen shows the fatal error instead of pairs.
        File.Delete(Path.Combine(Folder, "My Documents", "evtanex.sdf"))
        menu.StartNewButton.PerformClick()
        choose = Shown(Of Choose)()
        Assert.Equal("Database fatal error!", choose.StatusBar1.Text)
        Raise(choose.DataGrid1, "OnClick", EventArgs.Empty)
        Assert.Empty(Application.OpenForms.OfType(Of Test)())
    End Sub

    <Fact()> Public Sub RightAnswersScoreInIdOrderUntilTheTestIsCompleted()
        Dim test As Test = Open(StartNew(), "English/Verbs")
        ' The questions come in id order, 1, 2 and 3, whatever order the rows were inserted in.
        Dim questions = {("Past of go?", "went"), ("Past of see?", "saw"), ("Past of eat?", "ate")}
        For n As Integer = 0 To 2
            Assert.Equal(questions(n).Item1, test.Ques.Text)
            Assert.Equal("Question: " & n + 1 & "/3 Correct: " & n, test.StatusBar1.Text)
            Answer(test, questions(n).Item2)
        Next
        Assert.Equal("Test completed! Press OK to go back to main menu!", test.Ques.Text)
        Assert.Equal("Question: 3/3 Correct: 3", test.StatusBar1.Text)
        ' On completion all four answer buttons are hidden.
        Assert.All(Options(test), Sub(b) Assert.False(b.Visible))
    End Sub
    <Fact()> Public Sub WrongAnswerScoresNothingAndLeavesChosenAndRightAnswerUntilNext()
        Dim test As Test = Open(StartNew(), "English/Verbs")
        ' "gone" is a wrong answer to "Past of go?", whose right answer is "went".
        Answer(test, "gone")

        Assert.Equal({"gone", "went"}, Options(test).Where(Function(b) b.Visible).Select(Function(b) b.Text).OrderBy(Function(t) t))
        For Each b In Options(test).Where(Function(o) o.Visible)
            Assert.False(b.Enabled)
            ' The chosen wrong answer is shown with silver text and the right one with a red
            ' border, both disabled so no second answer can be given.
            If b.Text = "gone" Then Assert.Equal(Color.Silver, b.DisabledForeColor) Else Assert.Equal(Color.Red, b.DisabledBorderColor)
        Next
        Assert.True(test.NextButton.Visible)

        test.NextButton.PerformClick()
        Assert.Equal("Past of see?", test.Ques.Text)
        Assert.Equal("Question: 2/3 Correct: 0", test.StatusBar1.Text)
        ' Next brings back all four buttons, enabled and with the white disabled border again.
        Assert.All(Options(test), Sub(b) Assert.True(b.Visible AndAlso b.Enabled AndAlso b.DisabledBorderColor = Color.White))
    End Sub

    <Fact()> Public Sub ClosedTestResumesThroughContinueAndCompletedOneClearsIt()
        Dim test As Test = Open(StartNew(), "English/Verbs")
        Answer(test, "went")
        test.Close()
        ' Closing mid-test keeps the ids of all three questions in qs, '#'-separated. Empty pieces
        ' are dropped, since the separators may stand at the ends.
        Assert.Equal({"1", "2", "3"}, CStr(Setting("qs")).Split("#"c).Where(Function(q) q <> "").ToArray())

        Dim menu As Welcome = Shown(Of Welcome)()
        Assert.True(menu.ContinueButton.Enabled)
        menu.ContinueButton.PerformClick()
        test = Shown(Of Test)()
        Assert.Equal("Past of see?", test.Ques.Text)
        ' The resumed test starts at the question after the one answered and keeps its score of
        ' one.
        Assert.Equal("Question: 2/3 Correct: 1", test.StatusBar1.Text)

        Answer(test, "saw")
        Answer(test, "ate")
        test.Close()
        ' Completing the test clears qs, which in turn disables Continue.
        Assert.Equal("", Setting("qs"))
        Assert.False(Shown(Of Welcome)().ContinueButton.Enabled)
    End Sub

    <Fact()> Public Sub TestOfMoreThan51QuestionsRunsResumesAndCompletesWithAllOfThem()
        ' The recursive query makes v run from 1 to 52, giving ids 101 to 152 for Latin/Numeri,
        ' each with question "Numerus v?" and the right answer "rightv" as the first option.
        Execute("WITH RECURSIVE n(v) AS (SELECT 1 UNION ALL SELECT v + 1 FROM n WHERE v < 52) " &
                "INSERT INTO olletest SELECT 100 + v, 'Latin', 'Numeri', 'Numerus ' || v || '?', 'right' || v, 'a', 'b', 'c' FROM n")
        Dim test As Test = Open(StartNew(), "Latin/Numeri")
        Assert.Equal("Question: 1/52 Correct: 0", test.StatusBar1.Text)
        Answer(test, "right1")
        test.Close()

        Shown(Of Welcome)().ContinueButton.PerformClick()
        test = Shown(Of Test)()
        Assert.Equal("Question: 2/52 Correct: 1", test.StatusBar1.Text)
        ' After resuming at question 2, answering questions 2 to 52 right brings the score to 52
        ' of 52.
        For n As Integer = 2 To 52
            Answer(test, "right" & n)
        Next
        Assert.Equal("Test completed! Press OK to go back to main menu!", test.Ques.Text)
        Assert.Equal("Question: 52/52 Correct: 52", test.StatusBar1.Text)
    End Sub
End Class
