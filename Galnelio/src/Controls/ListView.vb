Namespace Galnelio.Controls

    ''' <summary>
    ''' The program's list view: rows RowHeight high, in StripedRows every second row shaded, and
    ''' with Sortable (SortEnabled) a click on a column header sorts by that column, a second
    ''' click the other way round.
    ''' </summary>
    Public Class ListView
        Inherits System.Windows.Forms.ListView

        ''' <summary>
        ''' Stays 0 until set; only a positive value changes the height of the rows.
        ''' </summary>
        Private m_RowHeight As Integer
        ''' <summary>
        ''' -1 stands for no column sorted yet, so the first click on any column sorts it ascending.
        ''' </summary>
        Private m_SortSpalte As Integer = -1
        Private m_SortOrder As SortOrder = SortOrder.None

        Public Property RowHeight As Integer
            Get
                Return m_RowHeight
            End Get
            Set(ByVal value As Integer)
                ' The value is stored even when it is 0 or negative, but then the image list is
                ' left as it was.
                m_RowHeight = value
                If value > 0 Then
                    ' A new list of 1-pixel-wide images that are value pixels high makes every row
                    ' that tall. It replaces any SmallImageList set before, together with that
                    ' list's images.
                    SmallImageList = New ImageList()
                    SmallImageList.ImageSize = New Size(1, value)
                End If
            End Set
        End Property

        ''' <summary>Every second row shaded: the list then draws its rows itself.</summary>
        Public Property StripedRows As Boolean
            Get
                ' Reads OwnerDraw, so turning OwnerDraw on by any other route also counts as
                ' striped.
                Return OwnerDraw
            End Get
            Set(ByVal value As Boolean)
                OwnerDraw = value
                ' Redraws at once, so the stripes appear or vanish without waiting for a change to
                ' the list.
                Invalidate()
            End Set
        End Property

        Public Property Sortable As Boolean

        Public Property SortEnabled As Boolean
            Get
                Return Sortable
            End Get
            Set(ByVal value As Boolean)
                Sortable = value
            End Set
        End Property

        Protected Overrides Sub OnColumnClick(ByVal e As ColumnClickEventArgs)
            If Sortable Then
                ' Only a second click on the column already sorted ascending turns the order
                ' round. For example, clicking column 2 three times gives Ascending, Descending,
                ' Ascending, and a click on column 0 after that gives Ascending again.
                m_SortOrder = If(e.Column = m_SortSpalte AndAlso m_SortOrder = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
                m_SortSpalte = e.Column
                ' Setting a new sorter makes the list sort its rows again at once.
                ListViewItemSorter = New Vergleicher(m_SortSpalte, m_SortOrder)
            End If
            ' The base raises ColumnClick in every case, including when the list is not sortable.
            MyBase.OnColumnClick(e)
        End Sub

        Protected Overrides Sub OnDrawColumnHeader(ByVal e As DrawListViewColumnHeaderEventArgs)
            ' Headers keep the system's look even while the rows are owner-drawn.
            e.DrawDefault = True
            MyBase.OnDrawColumnHeader(e)
        End Sub

        Protected Overrides Sub OnDrawItem(ByVal e As DrawListViewItemEventArgs)
            ' In Details view the cells are painted by OnDrawSubItem; in every other view the
            ' system draws the items.
            e.DrawDefault = View <> View.Details
            MyBase.OnDrawItem(e)
        End Sub

        Protected Overrides Sub OnDrawSubItem(ByVal e As DrawListViewSubItemEventArgs)
            ' A selected row takes the highlight colour. Otherwise rows with odd indices (the
            ' second, the fourth and so on) are darkened a little from BackColor, which makes the
            ' stripes.
            Dim hinten As Color = If(e.Item.Selected, SystemColors.Highlight, If(e.ItemIndex Mod 2 = 1, ControlPaint.Dark(BackColor, 0.05F), BackColor))
            Using pinsel As New SolidBrush(hinten)
                e.Graphics.FillRectangle(pinsel, e.Bounds)
            End Using
            ' The text is centred vertically and cut with an ellipsis where the cell is too
            ' narrow; selected rows use the highlight text colour.
            TextRenderer.DrawText(e.Graphics, e.SubItem.Text, Font, e.Bounds, If(e.Item.Selected, SystemColors.HighlightText, ForeColor), TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            MyBase.OnDrawSubItem(e)
        End Sub

        ''' <summary>Orders rows by the text of one column, as numbers where both are numbers.</summary>
        Private Class Vergleicher
            Implements IComparer

            Private ReadOnly m_Spalte As Integer
            Private ReadOnly m_Richtung As Integer

            Public Sub New(ByVal p_Spalte As Integer, ByVal p_Order As SortOrder)
                m_Spalte = p_Spalte
                ' Multiplying each result by -1 turns the order round for Descending.
                m_Richtung = If(p_Order = SortOrder.Descending, -1, 1)
            End Sub

            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As String = Zelle(CType(x, ListViewItem)), b As String = Zelle(CType(y, ListViewItem))
                Dim zahlA, zahlB As Decimal
                ' Cells are compared as numbers only when both parse, so "9" sorts before "10".
                ' When either cell is text, they are compared as strings ignoring case, where "10"
                ' would come before "9".
                If Decimal.TryParse(a, zahlA) AndAlso Decimal.TryParse(b, zahlB) Then Return m_Richtung * zahlA.CompareTo(zahlB)
                Return m_Richtung * String.Compare(a, b, StringComparison.CurrentCultureIgnoreCase)
            End Function

            Private Function Zelle(ByVal p_Item As ListViewItem) As String
                ' A row with fewer cells than the column counts as empty text. Empty text is not a
                ' number, so it is compared as text and sorts first when ascending.
                Return If(m_Spalte < p_Item.SubItems.Count, p_Item.SubItems(m_Spalte).Text, "")
            End Function
        End Class

    End Class

End Namespace
