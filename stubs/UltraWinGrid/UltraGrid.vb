' Stand-in for the commercial grid library's Infragistics.Win.UltraWinGrid namespace: only what Form1 uses.
' WinForms' own DataGridView shows, follows and edits the data source.

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>
    ''' Unlike the commercial UltraGrid, which is a control of its own, this stub derives from
    ''' WinForms' DataGridView, so showing rows, binding and cell editing all come from
    ''' DataGridView, and DisplayLayout only switches row headers, the last column's fill and edit
    ''' on click.
    ''' </summary>
    Public Class UltraGrid
        Inherits DataGridView

        Public ReadOnly Property DisplayLayout As New UltraGridLayout

        Public Event InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs)

        Public Sub New()
            AllowUserToAddRows = False
        End Sub

        ' Each time the data source is bound and its columns made, the form may set up the layout; then the grid follows it.
        Protected Overrides Sub OnDataBindingComplete(ByVal e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            If e.ListChangedType <> System.ComponentModel.ListChangedType.Reset Then Return
            RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs)
            RowHeadersVisible = DisplayLayout.Override.RowSelectors <> DefaultableBoolean.False
            Dim last As DataGridViewColumn = Nothing
            For Each column As DataGridViewColumn In Columns
                If column.Visible AndAlso (last Is Nothing OrElse column.DisplayIndex > last.DisplayIndex) Then last = column
            Next
            If DisplayLayout.AutoFitStyle = AutoFitStyle.ExtendLastColumn AndAlso last IsNot Nothing Then
                last.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End If
        End Sub

        Protected Overrides Sub OnCellClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            If DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText AndAlso e.RowIndex >= 0 Then BeginEdit(True)
        End Sub
    End Class

    ''' <summary>
    ''' The real InitializeLayoutEventArgs hands the handler the grid's layout, but this stub's
    ''' carries nothing, so a handler must reach the layout through the grid's DisplayLayout.
    ''' </summary>
    Public Class InitializeLayoutEventArgs
        Inherits EventArgs
    End Class

    Public Class UltraGridLayout
        Public Property AutoFitStyle As AutoFitStyle
        Public Property Appearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public ReadOnly Property GroupByBox As New GroupByBox
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public ReadOnly Property Override As New UltraGridOverride
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property ViewStyleBand As ViewStyleBand
    End Class

    Public Class GroupByBox
        Public Property Appearance As Appearance
        Public Property BandLabelAppearance As Appearance
        Public Property PromptAppearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
    End Class

    Public Class UltraGridOverride
        Public Property ActiveCellAppearance As Appearance
        Public Property ActiveRowAppearance As Appearance
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CardAreaAppearance As Appearance
        Public Property CellAppearance As Appearance
        Public Property CellClickAction As CellClickAction
        Public Property CellPadding As Integer
        Public Property GroupByRowAppearance As Appearance
        Public Property HeaderAppearance As Appearance
        Public Property HeaderClickAction As HeaderClickAction
        Public Property HeaderStyle As HeaderStyle
        Public Property RowAppearance As Appearance
        Public Property RowSelectors As DefaultableBoolean
        Public Property TemplateAddRowAppearance As Appearance
    End Class

    Public Enum AutoFitStyle
        None
        ExtendLastColumn
    End Enum

    Public Enum CellClickAction
        [Default]
        EditAndSelectText
    End Enum

    Public Enum HeaderClickAction
        SortMulti
    End Enum

    Public Enum ScrollBounds
        ScrollToFill
    End Enum

    Public Enum ScrollStyle
        Immediate
    End Enum

    Public Enum ViewStyleBand
        OutlookGroupBy
    End Enum
End Namespace
