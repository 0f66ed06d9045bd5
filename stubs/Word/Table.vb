' Stand-in for Microsoft Word: tables, their rows, columns and cells. Widths and heights are points,
' only held as values; a column is the cells of that number in each row.

Public Class Tables
    Private ReadOnly doc As Document
    Private ReadOnly rng As Range

    Friend Sub New(doc As Document, rng As Range)
        Me.doc = doc
        Me.rng = rng
    End Sub

    ' The tables that the range reaches (the range is read each time, so a whole-document range sees new tables).
    Private Function List() As List(Of TableData)
        Dim L = doc.Layout
        Return L.Tables.Where(Function(t) L.Spans(t)(0) < Math.Max(rng.End, rng.Start + 1) AndAlso L.Spans(t)(1) > rng.Start).ToList
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return List.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Integer) As Table
        Get
            Return New Table(doc, List()(Index - 1))
        End Get
    End Property
End Class

Public Class Table
    Friend ReadOnly Doc As Document
    Friend ReadOnly Data As TableData

    Friend Sub New(doc As Document, data As TableData)
        Me.Doc = doc
        Me.Data = data
    End Sub

    Public ReadOnly Property Range As Range
        Get
            Dim s = Doc.Layout.Spans(Data)
            Return New Range(Doc, s(0), s(1))
        End Get
    End Property

    Public ReadOnly Property Rows As Rows
        Get
            Return New Rows(Me)
        End Get
    End Property

    Public ReadOnly Property Columns As Columns
        Get
            Return New Columns(Me)
        End Get
    End Property

    Public Function Cell(Row As Integer, Column As Integer) As Cell
        Return Rows(Row).Cells(Column)
    End Function

    Public Sub Delete()
        Dim s = Doc.Layout.Spans(Data)
        Doc.Change(s(0), s(1), Sub() Doc.Blocks.Remove(Data))
    End Sub
End Class

Public Class Rows
    Implements IEnumerable
    Private ReadOnly table As Table

    Friend Sub New(table As Table)
        Me.table = table
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return table.Data.Rows.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Integer) As Row
        Get
            If Index < 1 OrElse Index > Count Then Throw New ArgumentOutOfRangeException("Index", "The requested member of the collection does not exist.")
            Return New Row(table, table.Data.Rows(Index - 1))
        End Get
    End Property

    Public ReadOnly Property First As Row
        Get
            Return Item(1)
        End Get
    End Property

    Public ReadOnly Property Last As Row
        Get
            Return Item(Count)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return table.Data.Rows.Select(Function(r) New Row(table, r)).ToList.GetEnumerator
    End Function
End Class

Public Class Row
    Friend ReadOnly Table As Table
    Friend ReadOnly Data As RowData

    Friend Sub New(table As Table, data As RowData)
        Me.Table = table
        Me.Data = data
    End Sub

    Public ReadOnly Property Index As Integer
        Get
            Return Table.Data.Rows.IndexOf(Data) + 1
        End Get
    End Property

    Public ReadOnly Property Previous As Row
        Get
            Return If(Index > 1, Table.Rows(Index - 1), Nothing)
        End Get
    End Property

    Public Property Height As Single
        Get
            Return Data.Height
        End Get
        Set(value As Single)
            Data.Height = value
        End Set
    End Property

    Public ReadOnly Property Cells As Cells
        Get
            Return New Cells(Me)
        End Get
    End Property

    Public ReadOnly Property Range As Range
        Get
            Dim s = Table.Doc.Layout.Spans(Data)
            Return New Range(Table.Doc, s(0), s(1))
        End Get
    End Property

    Public Sub Delete()
        Dim s = Table.Doc.Layout.Spans(Data)
        Table.Doc.Change(s(0), s(1), Sub()
                                         Table.Data.Rows.Remove(Data)
                                         If Table.Data.Rows.Count = 0 Then Table.Doc.Blocks.Remove(Table.Data)
                                     End Sub)
    End Sub
End Class

Public Class Cells
    Private ReadOnly row As Row

    Friend Sub New(row As Row)
        Me.row = row
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return row.Data.Cells.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Integer) As Cell
        Get
            If Index < 1 OrElse Index > Count Then Throw New ArgumentOutOfRangeException("Index", "The requested member of the collection does not exist.")
            Return New Cell(row, row.Data.Cells(Index - 1))
        End Get
    End Property
End Class

Public Class Cell
    Private ReadOnly row As Row
    Private ReadOnly data As CellData

    Friend Sub New(row As Row, data As CellData)
        Me.row = row
        Me.data = data
    End Sub

    Public Property Width As Single
        Get
            Return data.Width
        End Get
        Set(value As Single)
            data.Width = value
        End Set
    End Property

    Public ReadOnly Property Range As Range
        Get
            Dim s = row.Table.Doc.Layout.Spans(data)
            Return New Range(row.Table.Doc, s(0), s(1))
        End Get
    End Property

    ''' <summary>2 (wdDeleteCellsEntireRow) deletes the row; otherwise the cell goes and the ones after it move left.</summary>
    Public Sub Delete(Optional ShiftCells As Integer = 0)
        If ShiftCells = 2 Then row.Delete() : Return
        Dim s = row.Table.Doc.Layout.Spans(data)
        row.Table.Doc.Change(s(0), s(1), Sub() row.Data.Cells.Remove(data))
    End Sub

    ''' <summary>Splits the cell into NumColumns cells of equal width (one row).</summary>
    Public Sub Split(NumRows As Integer, NumColumns As Integer)
        ' NumRows is ignored here, so the cell only splits across its own row, while Word's Split
        ' also divides it into NumRows rows.
        If NumColumns < 2 Then Return
        Dim s = row.Table.Doc.Layout.Spans(data)
        data.Width /= NumColumns
        row.Table.Doc.Change(s(1), s(1), Sub()
                                             For k = 2 To NumColumns
                                                 row.Data.Cells.Insert(row.Data.Cells.IndexOf(data) + 1, New CellData With {.Width = data.Width, .Paras = New List(Of Para) From {New Para}})
                                             Next
                                         End Sub)
    End Sub
End Class

Public Class Columns
    Private ReadOnly table As Table

    Friend Sub New(table As Table)
        Me.table = table
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return table.Data.Rows.Max(Function(r) r.Cells.Count)
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Integer) As Column
        Get
            If Index < 1 OrElse Index > Count Then Throw New ArgumentOutOfRangeException("Index", "The requested member of the collection does not exist.")
            Return New Column(table, Index)
        End Get
    End Property

    Public ReadOnly Property Last As Column
        Get
            Return Item(Count)
        End Get
    End Property
End Class

Public Class Column
    Private ReadOnly table As Table
    Private ReadOnly index As Integer

    Friend Sub New(table As Table, index As Integer)
        Me.table = table
        Me.index = index
    End Sub

    Private Function Cells() As List(Of CellData)
        Return table.Data.Rows.Where(Function(r) r.Cells.Count >= index).Select(Function(r) r.Cells(index - 1)).ToList
    End Function

    Public Property Width As Single
        Get
            Return Cells.First.Width
        End Get
        Set(value As Single)
            Cells.ForEach(Sub(c) c.Width = value)
        End Set
    End Property

    Public Property PreferredWidth As Single
        Get
            ' PreferredWidth reads and writes Width itself here, while in Word it is a separate
            ' setting, paired with PreferredWidthType.
            Return Width
        End Get
        Set(value As Single)
            Width = value
        End Set
    End Property

    Public Sub Delete()
        Dim gone = Cells()
        Dim L = table.Doc.Layout
        table.Doc.Change(L.Spans(gone.First)(0), L.Spans(table.Data)(1), Sub() table.Data.Rows.ForEach(Sub(r) r.Cells.Remove(gone.FirstOrDefault(Function(c) r.Cells.Contains(c)))))
    End Sub
End Class
