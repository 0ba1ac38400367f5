''' <summary>
''' Typed data set over ENGINE of the aircraft database, with only the members the program uses.
''' As in a generated one, a column getter throws on DBNull.
''' </summary>
Public Class dsEngineData
    Inherits System.Data.DataSet

    ''' <summary>
    ''' The one table instance: the constructor adds it to Tables and Engine returns it, so both
    ''' reach the same rows.
    ''' </summary>
    Private ReadOnly m_Engine As New EngineDataTable

    Public Sub New()
        MyBase.New()
        Tables.Add(m_Engine)
    End Sub

    Public ReadOnly Property Engine() As EngineDataTable
        Get
            Return m_Engine
        End Get
    End Property

    Public Class EngineDataTable
        Inherits System.Data.DataTable

        Public Sub New()
            MyBase.New("Engine")
            ' These names must match the strings the EngineRow getters index by; a getter whose
            ' name is missing from the table throws when read.
            Columns.Add("Manufacturer", GetType(String))
            Columns.Add("Engine_Type", GetType(String))
            Columns.Add("Cylinders", GetType(Integer))
            Columns.Add("Turbo", GetType(Boolean))
            Columns.Add("Injected", GetType(Boolean))
        End Sub

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row an EngineRow; an index outside
        ''' Rows throws from Rows itself.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As EngineRow
            Get
                Return CType(Rows(index), EngineRow)
            End Get
        End Property

        ''' <summary>
        ''' DataTable calls this whenever it builds a row, through NewRow or while loading data,
        ''' which is what lets Item and callers cast rows to EngineRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New EngineRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(EngineRow)
        End Function
    End Class

    Public Class EngineRow
        Inherits System.Data.DataRow

        Friend Sub New(ByVal builder As System.Data.DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property Manufacturer() As String
            Get
                Return CType(Me("Manufacturer"), String)
            End Get
        End Property

        Public ReadOnly Property Engine_Type() As String
            Get
                Return CType(Me("Engine_Type"), String)
            End Get
        End Property

        Public ReadOnly Property Cylinders() As Integer
            Get
                ' The column is typed Integer, so this unboxes the stored value with no parsing of
                ' text.
                Return CType(Me("Cylinders"), Integer)
            End Get
        End Property

        Public ReadOnly Property Turbo() As Boolean
            Get
                Return CType(Me("Turbo"), Boolean)
            End Get
        End Property

        Public ReadOnly Property Injected() As Boolean
            Get
                Return CType(Me("Injected"), Boolean)
            End Get
        End Property
    End Class

End Class
