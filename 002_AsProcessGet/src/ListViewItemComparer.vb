''' <summary>
''' リスビューの項目を列ごとに比較します。
'''     ListView.ListViewItemSorter に設定して使用できます。
''' </summary>
Public Class ListViewItemComparer
    Implements System.Collections.IComparer

    ''' <summary>
    ''' Index of the sub-item compared; FormMain sets it from header clicks.
    ''' </summary>
    Private _column As Integer

    Public Property Column As Integer
        Set(ByVal Value As Integer)
            ' Setting the current column again flips the order: from column 0 ascending, setting 1
            ' keeps Ascending, setting 1 again gives Descending, then Ascending again. None stays
            ' None.
            If _column = Value Then
                If _order = SortOrder.Ascending Then
                    _order = SortOrder.Descending
                ElseIf _order = SortOrder.Descending Then
                    _order = SortOrder.Ascending
                End If
            End If
            _column = Value
        End Set
        Get
            Return _column
        End Get

    End Property


    ''' <summary>
    ''' With None, Compare returns 0 for every pair.
    ''' </summary>
    Private _order As SortOrder

    Public Property Order As SortOrder
        Set(ByVal Value As SortOrder)
            _order = Value
        End Set
        Get
            Return _order
        End Get
    End Property

    Enum ComparerMode
        [String] = 0
        [Integer] = 1
        [DateTime] = 2
    End Enum

    ''' <summary>
    ''' Used when ColumnModes has no entry for the column; Compare otherwise overwrites it from
    ''' ColumnModes.
    ''' </summary>
    Private _mode As ComparerMode

    Public Property Mode As ComparerMode
        Set(ByVal Value As ComparerMode)
            _mode = Value
        End Set
        Get
            Return _mode
        End Get
    End Property

    ''' <summary>
    ''' Indexed by column number; may be left unset.
    ''' </summary>
    Private _columnModes As ComparerMode()

    Public WriteOnly Property ColumnModes As ComparerMode()
        Set(ByVal value As ComparerMode())
            _columnModes = value
        End Set
    End Property


    Public Sub New(ByVal col As Integer, ByVal ord As SortOrder, ByVal cmod As ComparerMode)
        ' フィールドの列、順序、およびモードを設定します。
        Me._column = col
        Me._order = ord
        Me._mode = cmod
    End Sub


    ''' <summary>
    ''' Defaults to column 0, ascending, string comparison.
    ''' </summary>
    Public Sub New()
        ' フィールドの列、順序、およびモードを初期化します。
        _column = 0
        _order = SortOrder.Ascending
        _mode = ComparerMode.String
    End Sub

    ' x が y より小さい場合は負の値を返します。
    ' x と y が等しい場合はゼロを返します。
    ' x が y より大きい場合は正の値を返します。
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
           Implements System.Collections.IComparer.Compare

        ' Reset to 0 below, so a mode matching no case makes the items compare as equal.
        Dim returnVal As Integer = -1

        If _order = SortOrder.None Then
            Return 0
        Else

            ' x と y を ListViewItem として値を取得します。
            Dim listItemX As ListViewItem = DirectCast(x, ListViewItem)
            Dim listItemY As ListViewItem = DirectCast(y, ListViewItem)


            returnVal = 0
            ' 比較する値は ListViewSubItem の Text プロパティから取得し、
            ' 列ごとのモードに応じて比較方法を切り替えます。


            If _columnModes IsNot Nothing AndAlso _columnModes.Length > _column Then

                ' The per-column mode overwrites _mode. A column beyond the array would reuse the
                ' mode from the previous comparison, so FormMain gives every column an entry.
                _mode = _columnModes(_column)
            End If

            Select Case _mode
                Case ComparerMode.[String]

                    ' Compares the texts as strings, so the padded memory values order by size.
                    returnVal = [String].Compare(listItemX.SubItems(_column).Text, listItemY.SubItems(_column).Text)

                Case ComparerMode.Integer
                    ' Integer.Parse throws on text that is not a whole number, such as an empty
                    ' cell.
                    returnVal = Integer.Parse(listItemX.SubItems(_column).Text).CompareTo(Integer.Parse(listItemY.SubItems(_column).Text))

                Case ComparerMode.DateTime
                    returnVal = DateTime.Compare(DateTime.Parse(listItemX.SubItems(_column).Text), DateTime.Parse(listItemY.SubItems(_column).Text))

            End Select

            ' 列ソート順序を決定します。
            If _order = SortOrder.Descending Then
                ' オーダーが Descending の場合、返された結果を反対にして
                ' 結果を降順に反転します。
                returnVal = -returnVal
            End If

            ' In Integer mode "10" against "9" gives 1, negated to -1 when descending, so 10 sorts
            ' first.
            Return returnVal
        End If
    End Function
End Class
