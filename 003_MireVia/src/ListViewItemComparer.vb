''' <summary>
''' Sorts ListView items on one column: as dates when IsDate is set, as numbers when both texts
''' are numbers, else as text ignoring case; Reverse sorts descending.
''' </summary>
Friend Class ListViewItemComparer
    Implements IComparer

    ''' <summary>
    ''' Index into Item.SubItems, where 0 is the item's own text. ColumnText turns an index past the
    ''' last subitem into an empty string rather than an error.
    ''' </summary>
    Private m_Column As Integer
    Private m_Reverse As Boolean
    Private m_IsDate As Boolean

    Public Sub New(ByVal Column As Integer, Optional ByVal Reverse As Boolean = False, Optional ByVal IsDate As Boolean = False)
        m_Column = Column
        m_Reverse = Reverse
        m_IsDate = IsDate
    End Sub

    Public ReadOnly Property Reverse() As Boolean
        Get
            Return m_Reverse
        End Get
    End Property

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim strX As String = ColumnText(CType(x, ListViewItem))
        Dim strY As String = ColumnText(CType(y, ListViewItem))
        Dim intResult As Integer
        Dim datX, datY As Date
        Dim dblX, dblY As Double
        ' Dates are used only when IsDate is set and both texts parse as dates. If either one
        ' fails, the pair drops to the number test and then to a case-insensitive text compare.
        If m_IsDate AndAlso Date.TryParse(strX, datX) AndAlso Date.TryParse(strY, datY) Then
            intResult = Date.Compare(datX, datY)
        ElseIf Double.TryParse(strX, dblX) AndAlso Double.TryParse(strY, dblY) Then
            intResult = dblX.CompareTo(dblY)
        Else
            intResult = String.Compare(strX, strY, True)
        End If
        ' Negating the result gives descending order. For example, "apple" against "Banana"
        ' compares negative as text, and positive when Reverse is set.
        Return If(m_Reverse, -intResult, intResult)
    End Function

    Private Function ColumnText(ByVal Item As ListViewItem) As String
        If m_Column < Item.SubItems.Count Then Return Item.SubItems(m_Column).Text
        Return ""
    End Function
End Class
