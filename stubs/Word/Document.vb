' Stand-in for a Microsoft Word document: paragraphs and tables (rows of cells holding paragraphs)
' with bookmarks. As in Word, a document is also a sequence of characters: a paragraph is its text and
' a mark (Chr(13)); a cell is its paragraphs, the last one ending in a cell mark (Chr(7)); a row is its
' cells and a row mark (Chr(7)). Ranges are character positions and follow the edits.
'
' The plain file form, one line each, UTF-8 (lines starting with ' are remarks):
'   P[ tab stops]|text                      a paragraph
'   T                                       a table; R[ height] a row of it
'   C width[ tab stops]|text                a cell of the row, with its first paragraph
'   +[ tab stops]|text                      the cell's next paragraph
'   B name start end                        a bookmark
' Numbers are points, written with a dot. A document always ends with a paragraph.

Imports System.Globalization

Public Class Document
    Public Property Name As String
    Public Property HyphenateCaps As Boolean
    Public ReadOnly Property PageSetup As New PageSetup
    Public ReadOnly Property Bookmarks As Bookmarks
    Friend FullName As String
    Friend ReadOnly Owner As Documents
    Friend Blocks As New List(Of Object) From {New Para}
    Friend ReadOnly Marks As New Dictionary(Of String, Range)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly live As New List(Of WeakReference)
    Private version As Integer
    Private cache As Layout

    ''' <summary>The Word copy and paste board, one for the process.</summary>
    Friend Shared Clip As Object

    Friend Sub New(owner As Documents, name As String)
        Me.Owner = owner
        Me.Name = name
        Bookmarks = New Bookmarks(Me)
    End Sub

    Public Function Range() As Range
        Return New Range(Me, 0, Length)
    End Function

    Public ReadOnly Property Tables As Tables
        Get
            Return New Tables(Me, Range)
        End Get
    End Property

    Public Sub Activate()
    End Sub

    Public Sub SaveAs(FileName As String, FileFormat As Object, Optional LockComments As Object = Nothing, Optional Password As Object = Nothing, Optional AddToRecentFiles As Object = Nothing)
        FullName = Resolve(FileName)
        Name = IO.Path.GetFileName(FullName)
        Dim inv = CultureInfo.InvariantCulture
        Dim lines As New List(Of String) From {
            "' Stand-in for a Microsoft Word document: the plain text form of ZENROVIA's Word stand-in (stubs/Word).",
            "' P paragraph, T table, R row, C cell (width) and + its next paragraph, with tab stops; B bookmark name start end."}
        For Each b In Blocks
            If TypeOf b Is Para Then
                lines.Add("P" & Tabs(DirectCast(b, Para)) & "|" & DirectCast(b, Para).Text)
            Else
                lines.Add("T")
                For Each r In DirectCast(b, TableData).Rows
                    lines.Add("R" & If(r.Height = 0, "", " " & r.Height.ToString(inv)))
                    For Each c As CellData In r.Cells
                        lines.Add("C " & c.Width.ToString(inv) & Tabs(c.Paras(0)) & "|" & c.Paras(0).Text)
                        For k = 1 To c.Paras.Count - 1
                            lines.Add("+" & Tabs(c.Paras(k)) & "|" & c.Paras(k).Text)
                        Next
                    Next
                Next
            End If
        Next
        For Each m In Marks
            lines.Add("B " & m.Key & " " & m.Value.Start & " " & m.Value.End)
        Next
        IO.File.WriteAllLines(FullName, lines)
    End Sub

    Public Sub Close(SaveChanges As Object)
        If CBool(SaveChanges) AndAlso FullName IsNot Nothing Then SaveAs(FullName, Nothing)
        Owner.List.Remove(Me)
    End Sub

    Private Shared Function Tabs(p As Para) As String
        Return String.Concat(p.Tabs.Select(Function(t) " " & t.ToString(CultureInfo.InvariantCulture)))
    End Function

    ''' <summary>The path as this system spells it: "\" joins folders, and names match in any case.</summary>
    Friend Shared Function Resolve(path As String) As String
        path = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        Dim dir = IO.Path.GetDirectoryName(path)
        If IO.File.Exists(path) OrElse Not IO.Directory.Exists(dir) Then Return path
        For Each f In IO.Directory.GetFiles(dir)
            If String.Equals(IO.Path.GetFileName(f), IO.Path.GetFileName(path), StringComparison.OrdinalIgnoreCase) Then Return f
        Next
        Return path
    End Function

    ''' <summary>Reads a file of the plain form: its blocks, and its bookmarks as (name, start, end).</summary>
    Friend Shared Function Read(file As String, marks As List(Of Object())) As List(Of Object)
        Dim blocks As New List(Of Object)
        Dim table As TableData = Nothing, row As RowData = Nothing, cell As CellData = Nothing
        For Each line In IO.File.ReadAllLines(Resolve(file))
            If line.Length = 0 OrElse line(0) = "'"c Then Continue For
            Dim bar = line.IndexOf("|"c)
            Dim head = If(bar < 0, line.Substring(1), line.Substring(1, bar - 1)).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim nums = If(line(0) = "B"c, New List(Of Single), head.Select(Function(h) Single.Parse(h, CultureInfo.InvariantCulture)).ToList)
            Dim p As New Para With {.Text = If(bar < 0, "", line.Substring(bar + 1)), .Tabs = nums}
            Select Case line(0)
                Case "P"c : blocks.Add(p) : table = Nothing
                Case "T"c : table = New TableData : blocks.Add(table)
                Case "R"c : row = New RowData With {.Height = nums.FirstOrDefault} : table.Rows.Add(row)
                Case "C"c
                    cell = New CellData With {.Width = nums.FirstOrDefault}
                    If nums.Count > 0 Then nums.RemoveAt(0)
                    cell.Paras.Add(p) : row.Cells.Add(cell)
                Case "+"c : cell.Paras.Add(p)
                Case "B"c : marks.Add(New Object() {head(0), CInt(head(1)), CInt(head(2))})
            End Select
        Next
        If blocks.Count = 0 OrElse TypeOf blocks.Last Is TableData Then blocks.Add(New Para)
        Return blocks
    End Function

    Friend Sub Load(file As String)
        Dim bm As New List(Of Object())
        Blocks = Read(file, bm)
        version += 1
        For Each m In bm
            Marks(CStr(m(0))) = New Range(Me, CInt(m(1)), CInt(m(2)))
        Next
    End Sub

#Region "The model"
    Friend ReadOnly Property Length As Integer
        Get
            Return Layout.Flat.Length
        End Get
    End Property

    ''' <summary>Where every paragraph, cell, row and table starts and ends, for the current content.</summary>
    Friend Function Layout() As Layout
        If cache IsNot Nothing AndAlso cache.Version = version Then Return cache
        Dim L As New Layout With {.Version = version}
        Dim sb As New Text.StringBuilder
        For Each b In Blocks
            If TypeOf b Is Para Then
                L.Paras.Add(New ParaSpan With {.Para = DirectCast(b, Para), .Start = sb.Length, .Container = Blocks})
                sb.Append(DirectCast(b, Para).Text).Append(vbCr)
                Continue For
            End If
            Dim ts = sb.Length
            Dim t = DirectCast(b, TableData)
            For Each r In t.Rows
                Dim rs = sb.Length
                For Each c As CellData In r.Cells
                    Dim cs = sb.Length
                    For k = 0 To c.Paras.Count - 1
                        L.Paras.Add(New ParaSpan With {.Para = c.Paras(k), .Start = sb.Length, .Container = c.Paras, .Row = r})
                        sb.Append(c.Paras(k).Text).Append(If(k = c.Paras.Count - 1, Chr(7), vbCr))
                    Next
                    L.Spans(c) = {cs, sb.Length}
                Next
                sb.Append(Chr(7))
                L.Spans(r) = {rs, sb.Length}
                L.Rows.Add(r)
                L.TableOf(r) = t
            Next
            L.Spans(t) = {ts, sb.Length}
            L.Tables.Add(t)
        Next
        L.Flat = sb.ToString
        cache = L
        Return L
    End Function

    Friend Sub Track(r As Range)
        live.Add(New WeakReference(r))
    End Sub

    ''' <summary>
    ''' Runs an edit of the characters from s to e and moves every range after it by the change in
    ''' length; a range inside it goes to s. The range that made the edit covers what replaced it.
    ''' </summary>
    Friend Sub Change(s As Integer, e As Integer, edit As Action, Optional self As Range = Nothing)
        Dim before = Length
        edit()
        version += 1
        Dim delta = Length - before
        live.RemoveAll(Function(w) Not w.IsAlive)
        For Each w In live
            Dim r = TryCast(w.Target, Range)
            If r Is Nothing OrElse r Is self Then Continue For
            r.Start = If(r.Start <= s, r.Start, If(r.Start >= e, r.Start + delta, s))
            r.End = If(r.End <= s, r.End, If(r.End >= e, r.End + delta, s))
        Next
        If self IsNot Nothing Then self.Start = s : self.End = Math.Max(s, e + delta)
    End Sub

    ''' <summary>Replaces the characters from s to e with text (Chr(13) starts a new paragraph).</summary>
    Friend Sub Edit(s As Integer, e As Integer, text As String, Optional self As Range = Nothing)
        Change(s, e, Sub()
                         Delete(s, e)
                         Insert(s, text)
                     End Sub, self)
    End Sub

    ' Rows wholly inside go, with a table left without rows; text goes; a paragraph mark goes when
    ' the next paragraph of the same body or cell can take its place. Cell and row marks stay.
    Private Sub Delete(s As Integer, e As Integer)
        If e <= s Then Return
        Dim L = Layout()
        Dim gone As New HashSet(Of RowData)(L.Rows.Where(Function(r) L.Spans(r)(0) >= s AndAlso L.Spans(r)(1) <= e))
        Dim joins As New List(Of ParaSpan)
        For i = L.Paras.Count - 1 To 0 Step -1
            Dim p = L.Paras(i)
            If p.Row IsNot Nothing AndAlso gone.Contains(p.Row) Then Continue For
            Dim mark = p.Start + p.Para.Text.Length
            Dim a = Math.Max(s, p.Start), b = Math.Min(e, mark)
            If b > a Then p.Para.Text = p.Para.Text.Remove(a - p.Start, b - a)
            If mark >= s AndAlso mark < e Then joins.Add(p)
        Next
        For Each r In gone
            L.TableOf(r).Rows.Remove(r)
            If L.TableOf(r).Rows.Count = 0 Then Blocks.Remove(L.TableOf(r))
        Next
        For Each p In joins
            Dim i = p.Container.IndexOf(p.Para)
            If i < 0 OrElse i + 1 >= p.Container.Count OrElse TypeOf p.Container(i + 1) IsNot Para Then Continue For
            Dim n = DirectCast(p.Container(i + 1), Para)
            n.Text = p.Para.Text & n.Text
            p.Container.RemoveAt(i)
        Next
        version += 1
    End Sub

    Private Function ParaAt(p As Integer) As ParaSpan
        Return Layout.Paras.FirstOrDefault(Function(x) x.Start <= p AndAlso p <= x.Start + x.Para.Text.Length)
    End Function

    Private Sub Insert(p As Integer, text As String)
        Dim at = ParaAt(p)
        If String.IsNullOrEmpty(text) OrElse at Is Nothing Then Return
        Dim lines = text.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr).Replace(Chr(7), "").Split(CChar(vbCr))
        Dim para = at.Para, off = p - at.Start
        Dim right = para.Text.Substring(off)
        lines(0) = para.Text.Substring(0, off) & lines(0)
        Dim i = at.Container.IndexOf(para)
        For k = 0 To lines.Length - 2
            at.Container.Insert(i + k, New Para With {.Text = lines(k), .Tabs = para.Tabs.ToList})
        Next
        para.Text = lines.Last & right
        version += 1
    End Sub

    ''' <summary>Puts the content of a file (its last paragraph mark left out) in place of s to e.</summary>
    Friend Sub InsertFile(s As Integer, e As Integer, file As String, self As Range)
        Dim bm As New List(Of Object())
        Dim blocks = Read(file, bm)
        Change(s, e, Sub()
                         Delete(s, e)
                         Dim at = ParaAt(s)
                         If at Is Nothing Then Return
                         If at.Container IsNot Me.Blocks Then
                             Insert(s, String.Join(vbCr, blocks.OfType(Of Para).Select(Function(x) x.Text)))
                             Return
                         End If
                         Dim para = at.Para, off = s - at.Start
                         Dim left = para.Text.Substring(0, off)
                         ' The paragraph keeps its mark, which now ends the file's last paragraph.
                         para.Text = DirectCast(blocks.Last, Para).Text & para.Text.Substring(off)
                         blocks(blocks.Count - 1) = para
                         If TypeOf blocks(0) Is Para Then
                             DirectCast(blocks(0), Para).Text = left & DirectCast(blocks(0), Para).Text
                         ElseIf left.Length > 0 Then
                             blocks.Insert(0, New Para With {.Text = left, .Tabs = para.Tabs.ToList})
                         End If
                         Dim i = Me.Blocks.IndexOf(para)
                         Me.Blocks.RemoveAt(i)
                         Me.Blocks.InsertRange(i, blocks)
                     End Sub, self)
        For Each m In bm
            If Not Marks.ContainsKey(CStr(m(0))) Then Marks(CStr(m(0))) = New Range(Me, s + CInt(m(1)), s + CInt(m(2)))
        Next
    End Sub

    ''' <summary>Puts copied rows after the row that ends at p.</summary>
    Friend Sub PasteRows(p As Integer, rows As List(Of RowData), self As Range)
        Change(p, p, Sub()
                         Dim L = Layout()
                         Dim r = L.Rows.FirstOrDefault(Function(x) L.Spans(x)(1) = p)
                         Dim copies = rows.Select(Function(x) x.Clone).ToList
                         If r IsNot Nothing Then L.TableOf(r).Rows.InsertRange(L.TableOf(r).Rows.IndexOf(r) + 1, copies)
                     End Sub, self)
    End Sub
#End Region
End Class

Public Class PageSetup
    Public Property DifferentFirstPageHeaderFooter As Boolean
End Class

Public Class Bookmarks
    Private ReadOnly doc As Document

    Friend Sub New(doc As Document)
        Me.doc = doc
    End Sub

    Public Function Exists(Name As String) As Boolean
        Return doc.Marks.ContainsKey(Name)
    End Function

    Public Sub Add(Name As String, Range As Range)
        doc.Marks(Name) = New Range(doc, Range.Start, Range.End)
    End Sub
End Class

Friend Class Para
    Friend Text As String = ""
    Friend Tabs As New List(Of Single)
End Class

Friend Class CellData
    Friend Paras As New List(Of Para)
    Friend Width As Single
End Class

Friend Class RowData
    Friend Cells As New List(Of CellData)
    Friend Height As Single

    Friend Function Clone() As RowData
        Return New RowData With {.Height = Height, .Cells = Cells.Select(Function(c) New CellData With {.Width = c.Width,
            .Paras = c.Paras.Select(Function(p) New Para With {.Text = p.Text, .Tabs = p.Tabs.ToList}).ToList}).ToList}
    End Function
End Class

Friend Class TableData
    Friend Rows As New List(Of RowData)
End Class

Friend Class ParaSpan
    Friend Para As Para
    Friend Start As Integer
    ''' <summary>The document's blocks or the cell's paragraphs.</summary>
    Friend Container As IList
    Friend Row As RowData
End Class

Friend Class Layout
    Friend Version As Integer
    Friend Flat As String
    Friend Paras As New List(Of ParaSpan)
    Friend Rows As New List(Of RowData)
    Friend Tables As New List(Of TableData)
    Friend Spans As New Dictionary(Of Object, Integer())
    Friend TableOf As New Dictionary(Of RowData, TableData)
End Class
