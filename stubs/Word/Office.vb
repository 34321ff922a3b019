' Stand-in for Office's document properties (Microsoft.Office.Core) and the VBA project model
' (Microsoft.Vbe.Interop) as Word hands them out: Word cannot run here.
Namespace Microsoft.Office.Core
    Public Enum MsoDocProperties
        msoPropertyTypeNumber = 1 : msoPropertyTypeBoolean = 2 : msoPropertyTypeDate = 3 : msoPropertyTypeString = 4 : msoPropertyTypeFloat = 5
    End Enum

    ' Built-in (Title, Subject, Author, Keywords, Comments: a missing one reads as "") or custom properties.
    Public Class DocumentProperties
        Implements IEnumerable
        Private Shared ReadOnly BuiltInNames As String() = {"Title", "Subject", "Author", "Keywords", "Comments"}
        Private ReadOnly l As New List(Of DocumentProperty), builtIn As Boolean
        Friend Sub New(b As Boolean)
            builtIn = b
            If b Then l.AddRange(BuiltInNames.Select(Function(n) New DocumentProperty(n, MsoDocProperties.msoPropertyTypeString, "")))
        End Sub
        Default Public ReadOnly Property Item(Index As Object) As DocumentProperty
            Get
                If TypeOf Index Is String Then
                    Dim p = l.FirstOrDefault(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    ' Word's built-in collection has many more entries and rejects a name it does
                    ' not know. Here any other name is added on the spot as an empty string
                    ' property.
                    If p Is Nothing AndAlso builtIn Then p = New DocumentProperty(CStr(Index), MsoDocProperties.msoPropertyTypeString, "") : l.Add(p)
                    If p Is Nothing Then Throw New ArgumentException("Onbekende eigenschap: " & CStr(Index))
                    Return p
                End If
                Return l(CInt(Index) - 1)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return l.Count
            End Get
        End Property
        Public Function Add(Name As String, LinkToContent As Boolean, Optional Type As Object = Nothing, Optional Value As Object = Nothing, Optional LinkSource As Object = Nothing) As DocumentProperty
            If builtIn OrElse l.Any(Function(x) String.Equals(x.Name, Name, StringComparison.OrdinalIgnoreCase)) Then Throw New ArgumentException("Eigenschap bestaat al: " & Name)
            Dim p As New DocumentProperty(Name, If(Type Is Nothing, MsoDocProperties.msoPropertyTypeString, CType(Type, MsoDocProperties)), Value)
            l.Add(p)
            Return p
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return l.ToList().GetEnumerator()
        End Function
    End Class
    Public Class DocumentProperty
        Public ReadOnly Property Name As String
        Public ReadOnly Property Type As MsoDocProperties
        Public Property Value As Object
        Friend Sub New(n As String, t As MsoDocProperties, v As Object)
            Name = n : Type = t : Value = v
        End Sub
    End Class
End Namespace

Namespace Microsoft.Vbe.Interop
    Public Class VBProject
        Public ReadOnly Property VBComponents As New VBComponents
    End Class
    Public Class VBComponents
        Implements IEnumerable
        Friend ReadOnly L As New List(Of VBComponent)
        ' Adds a module named after the file (without extension) holding the file's text.
        Public Function Import(FileName As String) As VBComponent
            ' Word takes the module name from the file's VB_Name attribute when there is one. This
            ' stub always uses the file name and keeps the attribute lines in Code.
            Dim c As New VBComponent(IO.Path.GetFileNameWithoutExtension(FileName), IO.File.ReadAllText(FileName))
            L.Add(c)
            Return c
        End Function
        Public Sub Remove(VBComponent As VBComponent)
            L.Remove(VBComponent)
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return L.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return L.ToList().GetEnumerator()
        End Function
    End Class
    Public Class VBComponent
        Public Property Name As String
        Friend ReadOnly Code As String
        Friend Sub New(n As String, t As String)
            Name = n : Code = t
        End Sub
    End Class
End Namespace
