' Moves and sizes this panel so that it covers one cell of a list view row. Callers set ListItem
' and ColumnCount first, then call PlaceOverColumn. The panel uses the row's bounds at the moment
' of the call, so it must be placed again once those bounds change.
Partial Public NotInheritable Class ColumnOverlayPanel

    Private m_ColumnCount As Integer
    Private m_ListItem As ListViewItem
    Private m_MinTop As Integer = 18

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub PlaceOverColumn(ByVal pListView As ListView)
        Dim LeftOffset As Integer = 0
        Me.Top = m_ListItem.Bounds.Top
        Me.Height = m_ListItem.Bounds.Height
        ' Rows whose top lies above MinTop, which defaults to 18, hide the panel instead of
        ' drawing it there.
        If Me.Top < m_MinTop Then
            Me.Visible = False
        Else
            Me.Visible = True
        End If
        Dim ColumnIndex As Integer
        For ColumnIndex = 0 To m_ColumnCount - 1
            LeftOffset += pListView.Columns(ColumnIndex).Width
        Next
        Me.Left = LeftOffset
        Me.Width = pListView.Columns(ColumnIndex).Width
        Me.Update()
    End Sub

    Public Property MinTop() As Integer
        Get
            Return m_MinTop
        End Get
        Set(ByVal value As Integer)
            m_MinTop = value
        End Set
    End Property

    Public Property ColumnCount() As Integer
        Get
            Return m_ColumnCount
        End Get
        Set(ByVal value As Integer)
            m_ColumnCount = value
        End Set
    End Property

    Public Property ListItem() As ListViewItem
        Get
            Return m_ListItem
        End Get
        Set(ByVal value As ListViewItem)
            m_ListItem = value
        End Set
    End Property

End Class
