' Stand-in for Microsoft Word's automation object Word.Application (Word is a host program and is
' not part of ZENROVIA). Documents live in memory and are read and written in a plain text form (see
' Document.vb). Only the members that ZENROVIA calls late-bound; window and view settings are values.

<ProgId("Word.Application"), ComVisible(True)>
Public Class Application
    Public ReadOnly Property Documents As New Documents
    Public ReadOnly Property ActiveWindow As New Window
    Public Property Visible As Boolean
    Public Property ScreenUpdating As Boolean = True
    Public Property PrintPreview As Boolean
    Public Property WindowState As Integer

    Public Sub Activate()
    End Sub

    Public Sub Quit(SaveChanges As Object)
        For Each d As Document In Documents
            d.Close(SaveChanges)
        Next
    End Sub
End Class

Public Class Documents
    Implements IEnumerable
    Friend ReadOnly List As New List(Of Document)
    Private made As Integer

    Public ReadOnly Property Count As Integer
        Get
            Return List.Count
        End Get
    End Property

    ''' <summary>A new document holding the content of the template (a file in the plain form).</summary>
    Public Function Add(Template As Object) As Document
        made += 1
        Dim d As New Document(Me, "Document" & made)
        d.Load(CStr(Template))
        List.Add(d)
        Return d
    End Function

    Public Function Open(FileName As Object) As Document
        Dim d As New Document(Me, IO.Path.GetFileName(Document.Resolve(CStr(FileName))))
        d.Load(CStr(FileName))
        d.FullName = Document.Resolve(CStr(FileName))
        List.Add(d)
        Return d
    End Function

    ' A copy, so that a document may close while the caller goes through the list.
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return List.ToArray.GetEnumerator
    End Function
End Class

Public Class Window
    Public ReadOnly Property View As New View
End Class

Public Class View
    Public Property Type As Integer
    Public Property ShowBookmarks As Boolean
End Class
