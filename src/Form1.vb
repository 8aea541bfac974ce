' Shows a list of greeting and message pairs in UltraGrid1. The constructor fills a BindingList
' with five Greeting items and binds the grid to it, and the button edits the first item and moves
' it to the end.
Imports System.ComponentModel

Public Class Form1

    Public Class Greeting
        Public Property Greeting As String
        Public Property Message As String
    End Class

    Public Property Messages As New BindingList(Of Greeting)

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Messages.Add(New Greeting() With {.Greeting = "Howdy", .Message = "Wonderful weather!"})
        Messages.Add(New Greeting() With {.Greeting = "Nihao!", .Message = "Come to Beijing!"})
        Messages.Add(New Greeting() With {.Greeting = "Konnichiwa", .Message = "Domo arigatou!"})
        Messages.Add(New Greeting() With {.Greeting = "Whazzup!", .Message = "Glapiglob!"})
        Messages.Add(New Greeting() With {.Greeting = "Hi", .Message = "Mmmm, Iowa!"})
        UltraGrid1.DataSource = Messages

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Greeting raises no property-change events, so this edit alone does not notify the grid.
        ' The Remove and Add below raise list-change events that refresh it, and they move the
        ' edited row from first to last. The list keeps five items, so index 0 always exists.
        Messages(0).Message = " Yow!"
        Dim g As Greeting = Messages(0)
        Messages.Remove(g)
        Messages.Add(g)
    End Sub

    Private Sub UltraGrid1_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        ' Stretches the last column to fill any leftover grid width.
        UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
    End Sub
End Class
