''' <summary>
''' Typed data set over MANUFACTURERS of the aircraft database, with only the members the program
''' uses. As in a generated one, a column getter throws on DBNull.
''' </summary>
Public Class dsManufacturers
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Single table instance, registered in Tables by the constructor and returned unchanged by
    ''' Manufacturers.
    ''' </summary>
    Private ReadOnly m_Manufacturers As New ManufacturersDataTable

    Public Sub New()
        MyBase.New()
        Tables.Add(m_Manufacturers)
    End Sub

    Public ReadOnly Property Manufacturers() As ManufacturersDataTable
        Get
            Return m_Manufacturers
        End Get
    End Property

    Public Class ManufacturersDataTable
        Inherits System.Data.DataTable

        Public Sub New()
            MyBase.New("Manufacturers")
            ' Mfr_Name is the only column; ManufacturersRow reads it by this exact name.
            Columns.Add("Mfr_Name", GetType(String))
        End Sub

        ''' <summary>
        ''' The cast is valid because NewRowFromBuilder builds each row as a ManufacturersRow.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ManufacturersRow
            Get
                Return CType(Rows(index), ManufacturersRow)
            End Get
        End Property

        ''' <summary>
        ''' DataTable calls this for every row it creates, so the cast in Item never meets a plain
        ''' DataRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New ManufacturersRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ManufacturersRow)
        End Function
    End Class

    Public Class ManufacturersRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Friend, so rows come only from the table's builder path and not from outside the
        ''' assembly.
        ''' </summary>
        Friend Sub New(ByVal builder As System.Data.DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property Mfr_Name() As String
            Get
                Return CType(Me("Mfr_Name"), String)
            End Get
        End Property
    End Class

End Class
