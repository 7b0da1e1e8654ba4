' Stand-in for the DGVfooter_Basic grid footer control (DGVfooter_Basic.DGVfooter.DGVfooter_Basic),
' which is not available here. Written from PROFIT's calls only: a one-row DataGridView that is made
' with the grid it stands under, keeps itself under that grid and follows the grid's columns.
' The code writes every total itself; AutoCalc is kept and never sums anything.
Namespace Global.DGVfooter_Basic.DGVfooter

    Public Class DGVfooter_Basic
        Inherits DataGridView

        Private ReadOnly grid As DataGridView
        Private Retired As Boolean
        ' A grid has one footer: one made again for the same grid (Mono raises a form's Load a second time
        ' when the Load sets MdiParent) takes the earlier one's place.
        Private Shared ReadOnly Footers As New Runtime.CompilerServices.ConditionalWeakTable(Of DataGridView, DGVfooter_Basic)

        ''' <summary>Kept for the callers, which only set it False: the footer never sums by itself.</summary>
        Public Property AutoCalc As Boolean

        Public Sub New(ByVal grid As DataGridView)
            Me.grid = grid
            Dim earlier As DGVfooter_Basic = Nothing
            If Footers.TryGetValue(grid, earlier) Then
                Footers.Remove(grid)
                earlier.Retire()
            End If
            Footers.Add(grid, Me)
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeColumns = False
            AllowUserToResizeRows = False
            ColumnHeadersVisible = False
            Me.ReadOnly = True
            ScrollBars = ScrollBars.None
            TabStop = False
            RowHeadersVisible = grid.RowHeadersVisible
            RowHeadersWidth = grid.RowHeadersWidth
            For Each c As DataGridViewColumn In grid.Columns
                AddFooterColumn(c)
            Next
            Rows.Add()
            Height = 25
            AddHandler grid.Columns.CollectionChanged, Sub(s, e) FollowColumns()
            AddHandler grid.ColumnWidthChanged, Sub(s, e) FollowGrid()
            AddHandler grid.Paint, Sub(s, e) FollowGrid()
            AddHandler grid.LocationChanged, Sub(s, e) PlaceUnderGrid()
            AddHandler grid.SizeChanged, Sub(s, e) PlaceUnderGrid()
            If grid.Parent IsNot Nothing Then JoinParent() Else AddHandler grid.ParentChanged, Sub(s, e) If Parent Is Nothing AndAlso grid.Parent IsNot Nothing AndAlso Not Retired Then JoinParent()
        End Sub

        Private Sub Retire()
            Retired = True
            If Parent Is Nothing Then Return
            If Dock = DockStyle.None Then grid.Height += Height
            Parent.Controls.Remove(Me)
        End Sub

        Private Sub AddFooterColumn(ByVal c As DataGridViewColumn)
            Dim f As New DataGridViewTextBoxColumn With {.Name = c.Name, .Tag = c, .MinimumWidth = c.MinimumWidth,
                .Width = c.Width, .Visible = c.Visible, .SortMode = DataGridViewColumnSortMode.NotSortable}
            Columns.Insert(Math.Min(c.Index, Columns.Count), f)
        End Sub

        ''' <summary>Drops the footer columns whose grid column is gone and adds one for each new grid column.</summary>
        Private Sub FollowColumns()
            If Retired Then Return
            For i As Integer = Columns.Count - 1 To 0 Step -1
                If Not grid.Columns.Contains(CType(Columns(i).Tag, DataGridViewColumn)) Then Columns.RemoveAt(i)
            Next
            For Each c As DataGridViewColumn In grid.Columns
                If FooterColumn(c) Is Nothing Then AddFooterColumn(c)
            Next
            If Rows.Count = 0 AndAlso Columns.Count > 0 Then Rows.Add()
        End Sub

        Private Function FooterColumn(ByVal c As DataGridViewColumn) As DataGridViewColumn
            For Each f As DataGridViewColumn In Columns
                If f.Tag Is c Then Return f
            Next
            Return Nothing
        End Function

        ' A docked grid gives up its bottom edge to the footer; any other grid gives up its lower
        ' part and the footer follows the grid's bottom edge from then on.
        Private Sub JoinParent()
            If grid.Dock = DockStyle.None Then
                Anchor = AnchorStyles.Top Or AnchorStyles.Left
                grid.Height -= Height
                grid.Parent.Controls.Add(Me)
                BringToFront()
                PlaceUnderGrid()
            Else
                Dock = DockStyle.Bottom
                grid.Parent.Controls.Add(Me)
                ' Docking goes from the back of the z-order: the footer docks just before its grid.
                grid.Parent.Controls.SetChildIndex(Me, grid.Parent.Controls.GetChildIndex(grid) + 1)
            End If
        End Sub

        Private Sub PlaceUnderGrid()
            If Parent Is Nothing OrElse Dock <> DockStyle.None OrElse Retired Then Return
            SetBounds(grid.Left, grid.Bottom, grid.Width, Height)
        End Sub

        ''' <summary>Takes over the grid's column widths and visibility, row header and horizontal scroll.</summary>
        Private Sub FollowGrid()
            If Retired Then Return
            For Each f As DataGridViewColumn In Columns
                Dim c As DataGridViewColumn = CType(f.Tag, DataGridViewColumn)
                If f.Width <> c.Width Then f.Width = c.Width
                If f.Visible <> c.Visible Then f.Visible = c.Visible
            Next
            If RowHeadersVisible <> grid.RowHeadersVisible Then RowHeadersVisible = grid.RowHeadersVisible
            If RowHeadersWidth <> grid.RowHeadersWidth Then RowHeadersWidth = grid.RowHeadersWidth
            If HorizontalScrollingOffset <> grid.HorizontalScrollingOffset Then HorizontalScrollingOffset = grid.HorizontalScrollingOffset
        End Sub

        Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
            MyBase.OnSelectionChanged(e)
            ' A totals line has no current cell or selection to show.
            If CurrentCell IsNot Nothing Then CurrentCell = Nothing
            If SelectedCells.Count > 0 Then ClearSelection()
        End Sub

        ''' <summary>Under a grid that is not docked, the footer takes a change of its height from the grid and
        ''' stays at the grid's bottom edge, before it is moved (a move made while it is being resized is lost).</summary>
        Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
            If grid IsNot Nothing AndAlso Parent IsNot Nothing AndAlso Dock = DockStyle.None AndAlso Not Retired Then
                grid.Height -= height - Me.Height
                y = grid.Bottom
            End If
            MyBase.SetBoundsCore(x, y, width, height, specified)
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            If grid IsNot Nothing AndAlso Rows.Count > 0 Then Rows(0).Height = Math.Max(ClientSize.Height, 2)
        End Sub

    End Class

End Namespace
