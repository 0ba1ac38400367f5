''' <summary>
''' Typed data set over AIRCRAFT of the aircraft database, with only the members the program uses.
''' As in a generated one, a column getter throws on DBNull: LoadModel relies on that to stop at
''' a model without a fuel table.
''' </summary>
Public Class dsModelSpecs
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Held in a ReadOnly field, so Aircraft always returns the instance placed in Tables.
    ''' </summary>
    Private ReadOnly m_Aircraft As New AircraftDataTable

    ''' <summary>
    ''' The Tables.Add below ties the table to this DataSet; without it the table would stand alone.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Tables.Add(m_Aircraft)
    End Sub

    ''' <summary>
    ''' Returns the same table on every call; callers reach typed rows through its Item property.
    ''' </summary>
    Public ReadOnly Property Aircraft() As AircraftDataTable
        Get
            Return m_Aircraft
        End Get
    End Property

    Public Class AircraftDataTable
        Inherits System.Data.DataTable

        Public Sub New()
            MyBase.New("Aircraft")
            ' Name is the only String column and goes first, at ordinal 0.
            Columns.Add("Name", GetType(String))
            ' The loop adds these 27 names as Integer columns in list order, so Model_ID lands at
            ' ordinal 1, LRdg1 at 7, RGal5 at 26 and RatedHP at 27; inserting a name shifts every
            ' later ordinal.
            For Each col As String In New String() {"Model_ID", "Aircraft_Mfr", "EngineType", _
                    "MainTankSize", "LeftTankSize", "RightTankSize", _
                    "LRdg1", "LRdg2", "LRdg3", "LRdg4", "LRdg5", "LGal1", "LGal2", "LGal3", "LGal4", "LGal5", _
                    "RRdg1", "RRdg2", "RRdg3", "RRdg4", "RRdg5", "RGal1", "RGal2", "RGal3", "RGal4", "RGal5", _
                    "RatedHP"}
                Columns.Add(col, GetType(Integer))
            Next
            ' Added after the loop, so it takes the last ordinal, 28, giving 29 columns in all.
            Columns.Add("EngTempInC", GetType(Boolean))
        End Sub

        ''' <summary>
        ''' Works only because NewRowFromBuilder makes each row an AircraftRow; Rows throws for an
        ''' index outside 0 to Count - 1.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As AircraftRow
            Get
                Return CType(Rows(index), AircraftRow)
            End Get
        End Property

        ''' <summary>
        ''' DataTable calls this for each new row, which keeps every row of this table typed as
        ''' AircraftRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New AircraftRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AircraftRow)
        End Function
    End Class

    Public Class AircraftRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Friend, so rows are made only through the table's builder.
        ''' </summary>
        Friend Sub New(ByVal builder As System.Data.DataRowBuilder)
            MyBase.New(builder)
        End Sub

        ''' <summary>
        ''' The column is String-typed, so the cast hands back the stored string as it is.
        ''' </summary>
        Public ReadOnly Property Name() As String
            Get
                Return CType(Me("Name"), String)
            End Get
        End Property

        ''' <summary>
        ''' Read as an Integer from ordinal 1; nothing in this class checks that it is unique across
        ''' rows.
        ''' </summary>
        Public ReadOnly Property Model_ID() As Integer
            Get
                Return CType(Me("Model_ID"), Integer)
            End Get
        End Property

        ''' <summary>
        ''' Aircraft_Mfr and EngineType hold Integer values, not names; this class does no lookup
        ''' from them.
        ''' </summary>
        Public ReadOnly Property Aircraft_Mfr() As Integer
            Get
                Return CType(Me("Aircraft_Mfr"), Integer)
            End Get
        End Property

        Public ReadOnly Property EngineType() As Integer
            Get
                Return CType(Me("EngineType"), Integer)
            End Get
        End Property

        ''' <summary>
        ''' The tank size getters are plain integer reads, with no unit conversion or range checks
        ''' here.
        ''' </summary>
        Public ReadOnly Property MainTankSize() As Integer
            Get
                Return CType(Me("MainTankSize"), Integer)
            End Get
        End Property

        Public ReadOnly Property LeftTankSize() As Integer
            Get
                Return CType(Me("LeftTankSize"), Integer)
            End Get
        End Property

        Public ReadOnly Property RightTankSize() As Integer
            Get
                Return CType(Me("RightTankSize"), Integer)
            End Get
        End Property

        ''' <summary>
        ''' Each of the ten L getters indexes the row by its own column name, so a name changed in
        ''' the constructor list but not here throws on first read.
        ''' </summary>
        Public ReadOnly Property LRdg1() As Integer
            Get
                Return CType(Me("LRdg1"), Integer)
            End Get
        End Property

        Public ReadOnly Property LRdg2() As Integer
            Get
                Return CType(Me("LRdg2"), Integer)
            End Get
        End Property

        Public ReadOnly Property LRdg3() As Integer
            Get
                Return CType(Me("LRdg3"), Integer)
            End Get
        End Property

        Public ReadOnly Property LRdg4() As Integer
            Get
                Return CType(Me("LRdg4"), Integer)
            End Get
        End Property

        Public ReadOnly Property LRdg5() As Integer
            Get
                Return CType(Me("LRdg5"), Integer)
            End Get
        End Property

        Public ReadOnly Property LGal1() As Integer
            Get
                Return CType(Me("LGal1"), Integer)
            End Get
        End Property

        Public ReadOnly Property LGal2() As Integer
            Get
                Return CType(Me("LGal2"), Integer)
            End Get
        End Property

        Public ReadOnly Property LGal3() As Integer
            Get
                Return CType(Me("LGal3"), Integer)
            End Get
        End Property

        Public ReadOnly Property LGal4() As Integer
            Get
                Return CType(Me("LGal4"), Integer)
            End Get
        End Property

        Public ReadOnly Property LGal5() As Integer
            Get
                Return CType(Me("LGal5"), Integer)
            End Get
        End Property

        ''' <summary>
        ''' Same pattern for the right side: five RRdg and five RGal getters, each bound to its
        ''' column only by the name string.
        ''' </summary>
        Public ReadOnly Property RRdg1() As Integer
            Get
                Return CType(Me("RRdg1"), Integer)
            End Get
        End Property

        Public ReadOnly Property RRdg2() As Integer
            Get
                Return CType(Me("RRdg2"), Integer)
            End Get
        End Property

        Public ReadOnly Property RRdg3() As Integer
            Get
                Return CType(Me("RRdg3"), Integer)
            End Get
        End Property

        Public ReadOnly Property RRdg4() As Integer
            Get
                Return CType(Me("RRdg4"), Integer)
            End Get
        End Property

        Public ReadOnly Property RRdg5() As Integer
            Get
                Return CType(Me("RRdg5"), Integer)
            End Get
        End Property

        Public ReadOnly Property RGal1() As Integer
            Get
                Return CType(Me("RGal1"), Integer)
            End Get
        End Property

        Public ReadOnly Property RGal2() As Integer
            Get
                Return CType(Me("RGal2"), Integer)
            End Get
        End Property

        Public ReadOnly Property RGal3() As Integer
            Get
                Return CType(Me("RGal3"), Integer)
            End Get
        End Property

        Public ReadOnly Property RGal4() As Integer
            Get
                Return CType(Me("RGal4"), Integer)
            End Get
        End Property

        Public ReadOnly Property RGal5() As Integer
            Get
                Return CType(Me("RGal5"), Integer)
            End Get
        End Property

        ''' <summary>
        ''' RatedHP is an Integer column, so no rounding happens on read.
        ''' </summary>
        Public ReadOnly Property RatedHP() As Integer
            Get
                Return CType(Me("RatedHP"), Integer)
            End Get
        End Property

        ''' <summary>
        ''' The only Boolean column; reading it unboxes the stored value.
        ''' </summary>
        Public ReadOnly Property EngTempInC() As Boolean
            Get
                Return CType(Me("EngTempInC"), Boolean)
            End Get
        End Property
    End Class

End Class
