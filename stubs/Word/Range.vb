' Stand-in for Microsoft Word: a range of a document's characters, with what ZENROVIA does on one
' (text, find and replace, words, paragraphs and their tab stops, insert a file, copy and paste).
' Colours are only held as values.

Public Class Range
    Friend ReadOnly Doc As Document
    Public Property Start As Integer
    Public Property [End] As Integer
    Public ReadOnly Property Font As New Font
    Public ReadOnly Property Shading As New Shading

    Friend Sub New(doc As Document, s As Integer, e As Integer)
        Me.Doc = doc
        Start = s
        [End] = e
        doc.Track(Me)
    End Sub

    Public Property Text As String
        Get
            Dim flat = Doc.Layout.Flat
            Dim s = Math.Min(Start, flat.Length)
            Return flat.Substring(s, Math.Max(0, Math.Min([End], flat.Length) - s))
        End Get
        Set(value As String)
            Doc.Edit(Start, [End], value, Me)
        End Set
    End Property

    Public Sub SetRange(Start As Integer, [End] As Integer)
        Me.Start = Start
        Me.End = [End]
    End Sub

    ''' <summary>1 (wdCollapseStart) or 0 (wdCollapseEnd).</summary>
    Public Sub Collapse(Direction As Integer)
        If Direction = 0 Then Start = [End] Else [End] = Start
    End Sub

    Public Sub Delete()
        Doc.Edit(Start, [End], "", Me)
    End Sub

    ''' <summary>
    ''' Does nothing in this stub, unlike Word, where it makes the range the document's selection.
    ''' </summary>
    Public Sub [Select]()
    End Sub

    Public Sub InsertFile(FileName As String)
        Doc.InsertFile(Start, [End], FileName, Me)
    End Sub

    Public Sub InsertParagraphAfter()
        Dim p = Math.Min([End], Doc.Length - 1)
        Doc.Edit(p, p, vbCr)
        [End] = Math.Max([End], p + 1)
    End Sub

    ''' <summary>Whole rows are copied as rows, anything else as its text.</summary>
    Public Sub Copy()
        Dim L = Doc.Layout
        Dim rows = L.Rows.Where(Function(r) L.Spans(r)(0) >= Start AndAlso L.Spans(r)(1) <= [End]).ToList
        ' The copy goes to the shared Document.Clip field rather than to the system clipboard as
        ' in Word.
        Document.Clip = If(rows.Count > 0, CObj(rows.Select(Function(r) r.Clone).ToList), Text)
    End Sub

    Public Sub Paste()
        If TypeOf Document.Clip Is List(Of RowData) Then
            Doc.PasteRows(Start, DirectCast(Document.Clip, List(Of RowData)), Me)
        ElseIf Document.Clip IsNot Nothing Then
            Text = CStr(Document.Clip)
        End If
    End Sub

    Public ReadOnly Property Find As Find
        Get
            Return New Find(Me)
        End Get
    End Property

    Public ReadOnly Property Tables As Tables
        Get
            Return New Tables(Doc, Me)
        End Get
    End Property

    Public ReadOnly Property Paragraphs As Paragraphs
        Get
            Return New Paragraphs(Me)
        End Get
    End Property

    Public ReadOnly Property Words As Words
        Get
            Return New Words(Me)
        End Get
    End Property
End Class

Public Class Font
    Public Property Color As Integer
End Class

Public Class Shading
    Public Property BackgroundPatternColor As Integer
End Class

Public Class Find
    Private ReadOnly rng As Range

    Friend Sub New(rng As Range)
        Me.rng = rng
    End Sub

    ''' <summary>
    ''' Empty here, while Word clears the formatting that the search looks for; this stub's Execute
    ''' never reads Format anyway.
    ''' </summary>
    Public Sub ClearFormatting()
    End Sub

    ''' <summary>
    ''' Word's positional arguments. Without Replace (1 = the first match, 2 = all) the range becomes
    ''' the first match. Text is matched in any case unless MatchCase.
    ''' </summary>
    Public Function Execute(FindText As String, Optional MatchCase As Object = Nothing, Optional MatchWholeWord As Object = Nothing,
                            Optional MatchWildcards As Object = Nothing, Optional MatchSoundsLike As Object = Nothing, Optional MatchAllWordForms As Object = Nothing,
                            Optional Forward As Object = Nothing, Optional Wrap As Object = Nothing, Optional Format As Object = Nothing,
                            Optional ReplaceWith As Object = Nothing, Optional Replace As Object = Nothing) As Boolean
        ' Of the optional arguments only MatchCase, ReplaceWith and Replace are read, while in
        ' Word MatchWholeWord, MatchWildcards, Forward and Wrap also change the search. Here a
        ' search always runs forward from the range's start and stops at its end.
        Dim what = FindText, found = False, pos = rng.Start
        If String.IsNullOrEmpty(what) Then Return False
        Dim how = If(MatchCase IsNot Nothing AndAlso CBool(MatchCase), StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
        Dim mode = If(Replace Is Nothing OrElse ReplaceWith Is Nothing, 0, CInt(Replace))
        Do
            Dim flat = rng.Doc.Layout.Flat
            Dim last = Math.Min(rng.End, flat.Length)
            If last - pos < what.Length Then Exit Do
            Dim i = flat.IndexOf(what, pos, last - pos, how)
            If i < 0 Then Exit Do
            found = True
            If mode = 0 Then rng.SetRange(i, i + what.Length) : Exit Do
            rng.Doc.Edit(i, i + what.Length, CStr(ReplaceWith))
            pos = i + CStr(ReplaceWith).Length
        Loop While mode = 2
        Return found
    End Function
End Class

''' <summary>Word's words: a run of letters and digits, or one other character, with the spaces after it.</summary>
Public Class Words
    Private ReadOnly rng As Range
    Private ReadOnly spans As New List(Of Integer())

    Friend Sub New(rng As Range)
        Me.rng = rng
        Dim t = rng.Text, i = 0
        While i < t.Length
            Dim j = i + 1
            If Char.IsLetterOrDigit(t(i)) Then
                While j < t.Length AndAlso Char.IsLetterOrDigit(t(j)) : j += 1 : End While
            End If
            While j < t.Length AndAlso t(j) = " "c : j += 1 : End While
            spans.Add({rng.Start + i, rng.Start + j})
            i = j
        End While
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return spans.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Integer) As Range
        Get
            Return New Range(rng.Doc, spans(Index - 1)(0), spans(Index - 1)(1))
        End Get
    End Property
End Class

Public Class Paragraphs
    Private ReadOnly rng As Range
    Private ReadOnly list As List(Of ParaSpan)

    Friend Sub New(rng As Range)
        Me.rng = rng
        list = rng.Doc.Layout.Paras.Where(Function(p) p.Start + p.Para.Text.Length >= rng.Start AndAlso (p.Start < rng.End OrElse p.Start = rng.Start)).ToList
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return list.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Integer) As Paragraph
        Get
            Return New Paragraph(rng.Doc, list(Index - 1))
        End Get
    End Property

    Public ReadOnly Property Last As Paragraph
        Get
            Return Item(Count)
        End Get
    End Property
End Class

Public Class Paragraph
    Private ReadOnly doc As Document
    Private ReadOnly span As ParaSpan

    Friend Sub New(doc As Document, span As ParaSpan)
        Me.doc = doc
        Me.span = span
    End Sub

    Public ReadOnly Property Range As Range
        Get
            Return New Range(doc, span.Start, span.Start + span.Para.Text.Length + 1)
        End Get
    End Property

    Public ReadOnly Property TabStops As TabStops
        Get
            Return New TabStops(span.Para)
        End Get
    End Property
End Class

Public Class TabStops
    Private ReadOnly para As Para

    Friend Sub New(para As Para)
        Me.para = para
    End Sub

    Default Public ReadOnly Property Item(Index As Integer) As TabStop
        Get
            If Index < 1 OrElse Index > para.Tabs.Count Then Throw New ArgumentOutOfRangeException("Index", "The requested member of the collection does not exist.")
            Return New TabStop(para, para.Tabs(Index - 1))
        End Get
    End Property
End Class

Public Class TabStop
    Private ReadOnly para As Para
    Private at As Single

    Friend Sub New(para As Para, at As Single)
        Me.para = para
        Me.at = at
    End Sub

    Public Property Position As Single
        Get
            Return at
        End Get
        Set(value As Single)
            para.Tabs(para.Tabs.IndexOf(at)) = value
            para.Tabs.Sort()
            at = value
        End Set
    End Property

    Public Sub Clear()
        para.Tabs.Remove(at)
    End Sub
End Class
