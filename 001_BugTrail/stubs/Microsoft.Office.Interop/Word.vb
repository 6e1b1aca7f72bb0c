' Stand-in for Microsoft.Office.Interop.Word, the automation interface of Microsoft Word, a host
' program that can't be had here. It keeps only what BugTrail's Word report calls: open a file, save
' what was opened under another name, close, quit. It converts nothing: the saved file holds the
' opened content unchanged (the report is Office HTML, which Word opens as a document).
Imports System.Collections.Generic
Imports System.IO

Namespace Microsoft.Office.Interop.Word

    Public Enum WdSaveFormat
        wdFormatDocument
    End Enum

    Public Class Application
        Public ReadOnly Property Documents As New Documents()

        Public Sub Quit(ByVal ParamArray options() As Object)
            Documents.Items.Clear()
        End Sub
    End Class

    Public Class Documents
        Friend ReadOnly Items As New List(Of Document)

        ' Reads the file's content; the other settings are not used.
        Public Function Open(ByVal fileName As Object, ByVal ParamArray options() As Object) As Document
            Dim doc As New Document(Me, File.ReadAllBytes(CStr(fileName)))
            Items.Add(doc)
            Return doc
        End Function

        ' Open documents are numbered from 1.
        Public Function Item(ByVal index As Object) As Document
            Return Items(CInt(index) - 1)
        End Function
    End Class

    Public Class Document
        Private ReadOnly owner As Documents
        Private ReadOnly content As Byte()

        Friend Sub New(ByVal owner As Documents, ByVal content As Byte())
            Me.owner = owner
            Me.content = content
        End Sub

        Public Sub SaveAs(ByVal fileName As Object, ByVal ParamArray options() As Object)
            File.WriteAllBytes(CStr(fileName), content)
        End Sub

        Public Sub Close(ByVal ParamArray options() As Object)
            owner.Items.Remove(Me)
        End Sub
    End Class

End Namespace
