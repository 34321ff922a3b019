''' <summary>
''' Typed DataSet for Controlegegevens.xml: table Nummer with the columns NrZonderSpaties and
''' Beschrijving.
''' </summary>
Public Class ControlegegevensDataSet
    Inherits Global.System.Data.DataSet

    Private ReadOnly tableNummer As New NummerDataTable

    Public Sub New()
        MyBase.New()
        DataSetName = "ControlegegevensDataSet"
        Tables.Add(tableNummer)
    End Sub

    Public ReadOnly Property Nummer() As NummerDataTable
        Get
            Return tableNummer
        End Get
    End Property

    Public Class NummerDataTable
        Inherits Global.System.Data.TypedTableBase(Of NummerRow)

        Public Sub New()
            MyBase.New()
            TableName = "Nummer"
            Columns.Add("NrZonderSpaties", GetType(String))
            Columns.Add("Beschrijving", GetType(String))
        End Sub

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(NummerRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New NummerRow(builder)
        End Function
    End Class

    Public Class NummerRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal builder As Global.System.Data.DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property NrZonderSpaties() As String
            Get
                Return Me("NrZonderSpaties").ToString()
            End Get
        End Property

        Public ReadOnly Property Beschrijving() As String
            Get
                Return Me("Beschrijving").ToString()
            End Get
        End Property
    End Class

End Class
