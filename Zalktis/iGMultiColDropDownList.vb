Imports TenTec.Windows.iGridLib

''' <summary>
''' Drop-down editor for iGrid cells that shows an inner read-only iGrid with several columns.
''' Items are identified by row key. Fill the list with AddCol and AddRow before the drop-down
''' is shown.
''' </summary>
Public Class iGMultiColDropDownList

    Implements IiGDropDownControl

    ''' <summary>
    ''' The grid that will be displayed inside the drop down list.
    ''' </summary>
    Private fGrid As iGrid

    ''' <summary>
    ''' Specifies whether or not any grid setting which affects the size of the grid was changed.
    ''' </summary>
    Private fGridWasChanged As Boolean

    ''' <summary>
    ''' Specifies the maximum number of rows shown on the screen before a vertical scrollbar appears.
    ''' </summary>
    Private fMaxVisibleRowCount As Integer = 20

    ''' <summary>
    ''' Specifies the maximum width of the grid displayed inside the drop down list.
    ''' </summary>
    Private fMaxWidth As Integer = -1

    ''' <summary>
    ''' Stores the width of the drop down list that is being shown on the screen.
    ''' </summary>
    Private fGridWidth As Integer = 0

    ''' <summary>
    ''' Stores the height of the drop down list that is being shown on the screen.
    ''' </summary>
    Private fGridHeight As Integer = 0

    ''' <summary>
    ''' Stores the reference to the parent grid.
    ''' </summary>
    Private fParentGrid As iGrid

    ''' <summary>
    ''' Used for the unique key generated for the rows added to the internal grid.
    ''' </summary>
    Private fLastKey As Integer = 0

    ''' <summary>
    ''' Specifies the index of the column used for the values of the drop down list.
    ''' </summary>
    Private fValueColIndex As Integer = 0

    ''' <summary>
    ''' Specifies the index of the column used for the display text of the drop down list.
    ''' </summary>
    Private fDisplayTextColIndex As Integer = 0

    ''' <summary>
    ''' Initializes a new instance of the <see cref="iGMultiColDropDownList"/> class.
    ''' </summary>
    Public Sub New()
        fGrid = New iGrid()
        fGrid.BorderStyle = iGBorderStyle.None
        ' Row mode together with ReadOnly makes a click or hover select a whole row, and no
        ' edit ever starts inside the drop-down.
        fGrid.RowMode = True
        fGrid.ReadOnly = True
        fGrid.GridLines.Mode = iGGridLinesMode.None
        ' The current row is drawn in the focused style even when the inner grid does not have
        ' focus.
        fGrid.DrawAsFocused = True

        AddHandler fGrid.CellMouseDown, New iGCellMouseDownEventHandler(AddressOf fGrid_CellMouseDown)

        AddHandler fGrid.CellMouseEnter, New iGCellMouseEnterLeaveEventHandler(AddressOf fGrid_CellMouseEnter)

        AddHandler fGrid.Resize, New EventHandler(AddressOf fGrid_Resize)

        AddHandler fGrid.KeyDown, New KeyEventHandler(AddressOf fGrid_KeyDown)
    End Sub

    Public Sub SetTextRenderingHint(ByVal textRenderingHint As System.Drawing.Text.TextRenderingHint)

    End Sub

    ''' <summary>
    ''' Adds a new column to the drop down list grid.
    ''' </summary>
    ''' <param name="name">The name of the column.</param>
    ''' <param name="isValueCol">Specifies whether or not it's a value column.</param>
    ''' <param name="isDisplayTextCol">Specifies whether or not it's a display text column.</param>
    Public Function AddCol(ByVal name As String, _
              ByVal isValueCol As Boolean, _
              ByVal isDisplayTextCol As Boolean) As iGCol

        ' The column name serves as both the key and the header text.
        Dim col As iGCol = fGrid.Cols.Add(name, name)
        fGridWasChanged = True

        ' A later column flagged as value or display text replaces an earlier one. If no
        ' column is flagged, column 0 is used for both.
        If isValueCol Then
            fValueColIndex = col.Index
        End If

        If isDisplayTextCol Then
            fDisplayTextColIndex = col.Index
        End If

        Return col
    End Function

    ''' <summary>
    ''' Adds a new row to the drop down list grid.
    ''' </summary>
    Public Sub AddRow(ByVal values As Object())
        If values Is Nothing Then
            Throw New ArgumentNullException()
        End If

        Dim row As iGRow = fGrid.Rows.Add()

        Dim ValuesIx As Integer = 0
        ' Copies only as many values as there are columns. With 5 values and 3 columns, values
        ' 0 to 2 go in and the rest are dropped. With fewer values than columns, the remaining
        ' cells stay empty.
        While ValuesIx <= Math.Min(values.Length - 1, _
                  fGrid.Cols.Count - 1)

            row.Cells(ValuesIx).Value = values(ValuesIx)
            ValuesIx += 1
        End While

        ' Keys are "0", "1", "2" and so on in the order rows are added. They are never reused,
        ' so an item's RowKey stays tied to one row.
        row.Key = fLastKey.ToString()
        fLastKey += 1
        row = Nothing

        ' Marks the sizes stale so the next GetDropDownControl call measures again.
        fGridWasChanged = True
    End Sub

    ''' <summary>
    ''' MouseDown event handler. Commits the value of the current edit cell.
    ''' </summary>
    ''' <param name="sender">The event sender.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub fGrid_CellMouseDown(ByVal sender As Object, ByVal e As iGCellMouseDownEventArgs)
        ' The clicked row is made current before committing, so the value committed comes from
        ' that row.
        fGrid.CurRow = fGrid.Rows(e.RowIndex)
        ' fParentGrid is set only in GetDropDownControl. This handler and fGrid_KeyDown rely
        ' on that call having happened first.
        fParentGrid.CommitEditCurCell()
    End Sub

    ''' <summary>
    ''' MouseEnter event handler. Sets the current row to the one currently hovered on.
    ''' </summary>
    ''' <param name="sender">The event sender.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub fGrid_CellMouseEnter(ByVal sender As Object, ByVal e As iGCellMouseEnterLeaveEventArgs)
        ' Hovering moves the current row, so a following Enter commits the last row hovered.
        fGrid.CurRow = fGrid.Rows(e.RowIndex)
    End Sub

    Private Sub fGrid_Resize(ByVal sender As Object, ByVal e As EventArgs)
        ' Size is recorded only while the grid is visible. A resize through the sizing grip
        ' (Sizeable is True) is therefore kept and reported by Width and Height on the next
        ' drop-down. It lasts until a change causes AdjustGridColAndRowSizes to run again.
        If fGrid.Visible Then
            fGridWidth = fGrid.Width
            fGridHeight = fGrid.Height
        End If
    End Sub

    ''' <summary>
    ''' Keydown event. Commits the value of the current edit cell.
    ''' </summary>
    ''' <param name="sender">The event sender.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub fGrid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Enter with no current row commits nothing.
        If e.KeyCode = Keys.Return Then
            If fGrid.CurRow IsNot Nothing Then
                fParentGrid.CommitEditCurCell()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            fParentGrid.CancelEditCurCell()
        End If
    End Sub

    ''' <summary>
    ''' Adjust the size of the grid according to the grid settings and the number of rows.
    ''' </summary>
    Private Sub AdjustGridColAndRowSizes()
        ' Column widths and row heights are fitted to content first. The drop-down size below
        ' is summed from those measured sizes.
        fGrid.Cols.AutoWidth()
        fGrid.Rows.AutoHeight()

        fGridHeight = 0
        Dim vscrollWasVisible As Boolean = False

        If fGrid.Header.Visible Then
            fGridHeight += fGrid.Header.Height
        End If

        For Each iGRow As iGRow In fGrid.Rows
            ' Row indices start at 0. With the default of 20, rows 0 to 19 add to the height,
            ' and a 21st row stops the loop and reserves a vertical scroll bar. Example: a 20
            ' px header and 30 rows of 18 px give 20 + 20 × 18 = 380.
            If iGRow.Index >= fMaxVisibleRowCount Then
                vscrollWasVisible = True
                Exit For
            End If

            fGridHeight += iGRow.Height
        Next iGRow

        fGridWidth = 0
        Dim hscrollWasVisible As Boolean = False

        For Each col As iGCol In fGrid.Cols
            fGridWidth += col.Width
        Next col

        ' The vertical scroll bar takes space beside the columns, so its width is added.
        If vscrollWasVisible Then
            fGridWidth += fGrid.VScrollBar.Width
        End If

        ' A negative value, such as the default -1, means no width limit. Zero or more caps
        ' the width. Columns beyond the cap are reached through a horizontal scroll bar, whose
        ' height is added.
        If fMaxWidth >= 0 Then
            If fGridWidth > fMaxWidth Then
                fGridWidth = fMaxWidth
                hscrollWasVisible = True
            End If
        End If

        If hscrollWasVisible Then
            fGridHeight += fGrid.HScrollBar.Height
        End If

        ' Cleared only here, so any setting change in between triggers exactly one new
        ' measurement.
        fGridWasChanged = False
    End Sub

    ''' <summary>
    ''' Specifies the maximum number of rows shown on the screen before a vertical scrollbar appears.
    ''' </summary>
    Public Property MaxVisibleRowCount() As Integer
        Get
            Return fMaxVisibleRowCount
        End Get
        Set
            ' No range check. With 0 or less, the first row already stops the loop, so the
            ' height is just the header plus any horizontal bar.
            fMaxVisibleRowCount = value
            fGridWasChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Specifies the maximum width of the grid displayed inside the drop down list.
    ''' </summary>
    Public Property MaxWidth() As Integer
        Get
            Return fMaxWidth
        End Get
        Set
            ' Negative values remove the limit, and zero or more caps the width on the next
            ' measurement.
            fMaxWidth = value
            fGridWasChanged = True
        End Set
    End Property

    ''' <summary>
    ''' Specifies whether the edited value is committed to the grid when the control is hidden.
    ''' </summary>
    Private ReadOnly Property CommitOnHide() As Boolean Implements IiGDropDownControl.CommitOnHide
        Get
            ' Returns False, so closing the drop-down without Enter or a click leaves the cell
            ' value unchanged.
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Gets a cell dropdown control.
    ''' </summary>
    ''' <param name="grid">The grid of the column that uses the dropdown.</param>
    ''' <param name="font">The font used in the grid.</param>
    ''' <param name="interfaceType">The type of interface needed for the drop down component.</param>
    ''' <returns>The grid shown inside the drop down.</returns>
    Public Function GetDropDownControl(ByVal grid As iGrid, ByVal font As Font, ByVal interfaceType As Type) As System.Windows.Forms.Control Implements IiGDropDownControl.GetDropDownControl
        fParentGrid = grid

        ' The font is compared by reference, so a different Font instance with the same face
        ' and size still forces a new measurement.
        If fGrid.Font IsNot font Then
            fGrid.Font = font
            fGridWasChanged = True
        End If

        ' RightToLeft follows the parent grid on every call, not only when the sizes are
        ' stale.
        fGrid.RightToLeft = grid.RightToLeft

        If fGridWasChanged Then
            AdjustGridColAndRowSizes()
        End If

        Return fGrid
    End Function

    ''' <summary>
    ''' Retrieves an item from the drop down component based on the text displayed.
    ''' </summary>
    ''' <param name="text">The text displayed in the grid.</param>
    ''' <returns>The item retrieved from the drop down component.</returns>
    Private Function GetItemByText(ByVal text As String) As Object Implements IiGDropDownControl.GetItemByText
        ' With no columns there is no cell to read, so Nothing is returned.
        If fGrid.Cols.Count = 0 Then
            Return Nothing
        End If

        For Each iGRow As iGRow In fGrid.Rows
            ' String.Compare here is case-sensitive and culture-aware. When several rows show
            ' the same text, the first in row order wins.
            If String.Compare(iGRow.Cells(fDisplayTextColIndex).Text, text) = 0 Then
                Return New iGMultiColDropDownListItem(iGRow.Key, Me)
            End If
        Next iGRow

        Return Nothing
    End Function

    ''' <summary>
    ''' Retrieves an item from the drop down component based on its value.
    ''' </summary>
    ''' <param name="value">The value of the item that needs to be retrieved.</param>
    ''' <returns>The item retrieved from the drop down component.</returns>
    Private Function GetItemByValue(ByVal value As Object, ByVal firstByOrder As Boolean) As Object Implements IiGDropDownControl.GetItemByValue
        If fGrid.Cols.Count = 0 Then
            Return Nothing
        End If

        For Each iGRow As iGRow In fGrid.Rows
            If Object.Equals(iGRow.Cells(fValueColIndex).Value, value) Then
                Return New iGMultiColDropDownListItem(iGRow.Key, Me)
            End If
        Next iGRow

        Return Nothing
    End Function

    ''' <summary>
    ''' Gets the item index in the drop down image list.
    ''' </summary>
    Private Function GetItemImageIndex(ByVal item As Object) As Integer Implements IiGDropDownControl.GetItemImageIndex
        Return -1
    End Function

    ''' <summary>
    ''' Retrieves the selected item's value.
    ''' </summary>
    ''' <param name="item">The item for which the selected value needs to be retrieved.</param>
    Private Function GetItemValue(ByVal item As Object) As Object Implements IiGDropDownControl.GetItemValue
        Dim result As Object
        Try
            ' A key that is no longer present, or an item of another type, ends in the Catch
            ' and yields Nothing.
            Dim row As iGRow = (fGrid.Rows((DirectCast(item, iGMultiColDropDownListItem)).RowKey))
            result = row.Cells(fValueColIndex).Value
        Catch
            result = Nothing
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Height of the control that defines the portion of the screen the drop down component takes. 
    ''' </summary>
    Private ReadOnly Property Height() As Integer Implements IiGDropDownControl.Height
        Get
            ' Reports the cached size from the last measurement or from the user's last
            ' resize.
            Return fGridHeight
        End Get
    End Property

    Private ReadOnly Property ImageList() As System.Windows.Forms.ImageList Implements IiGDropDownControl.ImageList
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Gets the currently selected item of the drop down component.
    ''' </summary>
    Private Property SelectedItem() As Object Implements IiGDropDownControl.SelectedItem
        Get
            If fGrid.CurRow Is Nothing Then
                Return Nothing
            Else
                ' Each call returns a new item object, so two results are never the same
                ' reference. Compare RowKey instead.
                Return New iGMultiColDropDownListItem(fGrid.CurRow.Key, Me)
            End If
        End Get
        Set
            ' The horizontal scroll is reset on every assignment. Nothing also clears the
            ' current row and scrolls back to the top.
            fGrid.HScrollBar.Value = 0
            If value Is Nothing Then
                fGrid.CurRow = Nothing
                fGrid.VScrollBar.Value = 0
            Else
                Try
                    ' An item whose key is not found is ignored, and the previous current row
                    ' stays.
                    Dim row As iGRow = (fGrid.Rows((DirectCast(value, iGMultiColDropDownListItem)).RowKey))
                    fGrid.CurRow = row
                Catch
                End Try
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets whether or not the drop down component has a sizing grip.
    ''' </summary>
    Private ReadOnly Property Sizeable() As Boolean Implements IiGDropDownControl.Sizeable
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Width of the control that defines the portion of the screen the drop down component takes.
    ''' </summary>
    Private ReadOnly Property Width() As Integer Implements IiGDropDownControl.Width
        Get
            Return fGridWidth
        End Get
    End Property

    Public Sub OnHide() Implements IiGDropDownControl.OnHide

    End Sub

    ''' <summary>
    ''' This method is called when the drop down is shown. 
    ''' </summary>
    Public Sub OnShow() Implements IiGDropDownControl.OnShow

    End Sub

    ''' <summary>
    ''' Gets whether or not the cell's editor does auto-substitution.
    ''' </summary>
    Private ReadOnly Property AutoSubstitution() As Boolean Implements IiGDropDownControl.AutoSubstitution
        Get
            Return False
        End Get
    End Property


    Public ReadOnly Property CloseButton() As Boolean Implements IiGDropDownControl.CloseButton
        Get
            Return False
        End Get
    End Property


    Public ReadOnly Property Text() As String Implements IiGDropDownControl.Text
        Get
            Return Nothing
        End Get
    End Property


    Public ReadOnly Property HideColHdrDropDown() As Boolean Implements IiGDropDownControl.HideColHdrDropDown
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Called just before the drop down list is shown in the screen. It is the last chance to modify 
    ''' what is displayed in the drop down.
    ''' </summary>
    Public Sub OnShowing() Implements IiGDropDownControl.OnShowing
    End Sub

    ''' <summary>
    ''' Item handed to the parent grid. It holds only a row key and the owning list, so its text
    ''' is read from the row each time.
    ''' </summary>
    Private Class iGMultiColDropDownListItem

        ''' <summary>
        ''' Stores the key of the row displayed.
        ''' </summary>
        Private fRowKey As String

        Private fList As iGMultiColDropDownList

        Public Sub New(ByVal rowKey As String, ByVal list As iGMultiColDropDownList)
            fList = list
            fRowKey = rowKey
        End Sub

        Public Overrides Function ToString() As String
            If fList.fGrid.Cols.Count = 0 Then
                Return String.Empty
            Else
                ' The text comes from the display text column at the moment of the call, so it
                ' follows later edits to that cell.
                Return fList.fGrid.Cells(fRowKey, fList.fDisplayTextColIndex).Text
            End If
        End Function

        Public ReadOnly Property RowKey() As String
            Get
                Return fRowKey
            End Get
        End Property
    End Class

End Class
