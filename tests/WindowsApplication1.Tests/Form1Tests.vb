''' <summary>
''' xUnit tests that check a shown Form1 through its grid and Button1. ShownForm shows the form and
''' pumps messages with Application.DoEvents so the grid is bound and has rows before any assertion,
''' and each test disposes the form through Using. GridGreetings turns each grid row into a
''' "Greeting|Message" string, so one array check covers both the values and the order. The tests
''' expect five greetings at start, with only the Message column filling. Two Button1 clicks should
''' move Howdy and then Nihao! to the bottom with the message " Yow!", and Messages should follow
''' the same order. Editing row 2's Message cell should store the text in Messages(2).
''' </summary>
Public Class Form1Tests

    Private Shared Function ShownForm() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function GridGreetings(ByVal form As Form1) As String()
        Return form.UltraGrid1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("Greeting").Value) & "|" & CStr(r.Cells("Message").Value)).ToArray()
    End Function

    <Fact>
    Public Sub StartShowsTheFiveGreetingsWithTheLastColumnFillingTheGrid()
        Using form As Form1 = ShownForm()
            Assert.Equal({"Howdy|Wonderful weather!", "Nihao!|Come to Beijing!", "Konnichiwa|Domo arigatou!", "Whazzup!|Glapiglob!", "Hi|Mmmm, Iowa!"}, GridGreetings(form))
            Dim grid As DataGridView = form.UltraGrid1
            Assert.Equal(DataGridViewAutoSizeColumnMode.Fill, grid.Columns("Message").AutoSizeMode)
            Assert.NotEqual(DataGridViewAutoSizeColumnMode.Fill, grid.Columns("Greeting").AutoSizeMode)
        End Using
    End Sub

    <Fact>
    Public Sub Button1MovesTheFirstGreetingToTheBottomWithYow()
        Using form As Form1 = ShownForm()
            form.Button1.PerformClick()
            Application.DoEvents()
            form.Button1.PerformClick()
            Application.DoEvents()
            Assert.Equal({"Konnichiwa|Domo arigatou!", "Whazzup!|Glapiglob!", "Hi|Mmmm, Iowa!", "Howdy| Yow!", "Nihao!| Yow!"}, GridGreetings(form))
            Assert.Equal({"Konnichiwa", "Whazzup!", "Hi", "Howdy", "Nihao!"}, form.Messages.Select(Function(g) g.Greeting).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub EditingACellStoresTheTextInThatGreeting()
        Using form As Form1 = ShownForm()
            Dim grid As DataGridView = form.UltraGrid1
            grid.CurrentCell = grid.Rows(2).Cells("Message")
            grid.BeginEdit(True)
            grid.EditingControl.Text = "Sayonara"
            grid.EndEdit()
            Assert.Equal("Sayonara", form.Messages(2).Message)
        End Using
    End Sub
End Class
