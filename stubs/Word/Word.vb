' Stand-in for Word's interop types (Microsoft.Office.Interop.Word), not the real product: a plain
' in-memory document whose form fields, in document order, each take one character position.
Namespace Microsoft.Office.Interop.Word

    Public Enum WdFieldType
        wdFieldFormTextInput
    End Enum

    Public Enum WdTextFormFieldType
        wdRegularText
        wdDateText
        wdNumberText
    End Enum

    Public Class Application
        Public ReadOnly ActiveDocument As New Document()
        Public ReadOnly Selection As New Selection(ActiveDocument)

        ''' <summary>Word would bring its window to the front; the stand-in has none.</summary>
        Public Sub Activate()
        End Sub
    End Class

    Public Class Document
        Public ReadOnly FormFields As New FormFields()

        ''' <summary>A form field's name is its bookmark, so the named fields are the bookmarks.</summary>
        Public ReadOnly Property Bookmarks As IEnumerable(Of FormField)
            Get
                Return FormFields.Where(Function(Field) Field.Name <> "")
            End Get
        End Property
    End Class

    Public Class Range
        Public Start As Integer
        Public [End] As Integer
    End Class

    Public Class Selection
        Private ReadOnly Document As Document
        Public Property Start As Integer
        Public Property [End] As Integer

        Friend Sub New(ByVal Document As Document)
            Me.Document = Document
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return New Range With {.Start = Start, .End = [End]}
            End Get
        End Property

        ''' <summary>Moves the end one character on, never past the end of the document.</summary>
        Public Sub MoveEnd()
            [End] = Math.Min([End] + 1, Document.FormFields.Count)
        End Sub
    End Class

    Public Class FormFields
        Inherits List(Of FormField)

        ''' <summary>Puts a new field at the range's start; the fields after it move one position on.</summary>
        Public Overloads Function Add(ByVal Range As Range, ByVal Type As WdFieldType) As FormField
            Dim Field As New FormField()
            Insert(Range.Start, Field)
            Return Field
        End Function
    End Class

    Public Class FormField
        Public Name As String = ""
        Public EntryMacro, ExitMacro, HelpText, StatusText As String
        Public Enabled, OwnHelp, OwnStatus As Boolean
        Public ReadOnly TextInput As New TextInput()
    End Class

    Public Class TextInput
        Public Type As WdTextFormFieldType
        Public [Default] As String
        Public Format As String
        Public Width As Integer

        Public Sub EditType(ByVal Type As WdTextFormFieldType, ByVal [Default] As String, ByVal Format As String)
            Me.Type = Type
            Me.Default = [Default]
            Me.Format = Format
        End Sub
    End Class
End Namespace
