''' <summary>
''' The customer and project library of the SDS window (saved as Customers.xml): customers, and
''' under each the projects with the .ads file they are saved in.
''' </summary>
<Serializable()> _
Public Class CustomerDataSet
    Inherits DataSet

    Private tableCustomer As CustomerDataTable
    Private tableProject As ProjectDataTable

    Public Sub New()
        MyBase.New("CustomerDataSet")
        Me.tableCustomer = New CustomerDataTable()
        Me.tableProject = New ProjectDataTable()
        Me.Tables.Add(Me.tableCustomer)
        Me.Tables.Add(Me.tableProject)
        ' The relation's name is what GetProjectRows looks up, so the two must match. This
        ' overload also creates constraints by default: a unique key on Customer.CustomerID, and a
        ' foreign key that rejects a project whose CustomerID has no customer.
        Me.Relations.Add("FK_Customer_Project", Me.tableCustomer.Columns("CustomerID"), Me.tableProject.Columns("CustomerID"))
    End Sub

    Public ReadOnly Property Customer() As CustomerDataTable
        Get
            Return Me.tableCustomer
        End Get
    End Property

    Public ReadOnly Property Project() As ProjectDataTable
        Get
            Return Me.tableProject
        End Get
    End Property

    Public Class CustomerDataTable
        Inherits TypedTableBase(Of CustomerRow)

        Public Sub New()
            Me.TableName = "Customer"
            Dim id As DataColumn = Me.Columns.Add("CustomerID", GetType(Integer))
            ' The seed and step keep their defaults of 0 and 1, so the first customer added gets
            ' ID 0, the next 1, and so on.
            id.AutoIncrement = True
            ' FindByCustomerID depends on this key, because Rows.Find throws when a table has no
            ' primary key.
            Me.PrimaryKey = New DataColumn() {id}
            Me.Columns.Add("Name", GetType(String))
            Me.Columns.Add("Address", GetType(String))
            Me.Columns.Add("CityStatePostal", GetType(String))
        End Sub

        Public Function NewCustomerRow() As CustomerRow
            ' The cast holds because NewRow builds its row through the NewRowFromBuilder override
            ' below, which returns a CustomerRow.
            Return CType(Me.NewRow(), CustomerRow)
        End Function

        Public Sub AddCustomerRow(ByVal row As CustomerRow)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByCustomerID(ByVal CustomerID As Integer) As CustomerRow
            ' An unknown ID makes Find return Nothing, and the cast passes Nothing through, so
            ' callers must check the result.
            Return CType(Me.Rows.Find(CustomerID), CustomerRow)
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' Copy and Clone call this, so the duplicated table keeps the typed class and its
            ' columns.
            Return New CustomerDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New CustomerRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            ' The table uses this type for the row arrays it builds, which is why GetProjectRows
            ' can cast its child rows to ProjectRow().
            Return GetType(CustomerRow)
        End Function
    End Class

    Public Class ProjectDataTable
        Inherits TypedTableBase(Of ProjectRow)

        Public Sub New()
            Me.TableName = "Project"
            Dim id As DataColumn = Me.Columns.Add("ProjectID", GetType(Integer))
            id.AutoIncrement = True
            Me.PrimaryKey = New DataColumn() {id}
            Me.Columns.Add("CustomerID", GetType(Integer))
            Me.Columns.Add("Name", GetType(String))
            Me.Columns.Add("ProjectSaveFile", GetType(String))
        End Sub

        Public Function FindByProjectID(ByVal ProjectID As Integer) As ProjectRow
            Return CType(Me.Rows.Find(ProjectID), ProjectRow)
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New ProjectDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ProjectRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ProjectRow)
        End Function
    End Class

    Public Class CustomerRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public ReadOnly Property CustomerID() As Integer
            Get
                Return CInt(Me("CustomerID"))
            End Get
        End Property

        Public Property Name() As String
            Get
                ' A DBNull value reads back as an empty string here, so only IsAddressNull and
                ' IsCityStatePostalNull can tell null from empty, and Name has no such check.
                Return Me("Name").ToString()
            End Get
            Set(ByVal value As String)
                Me("Name") = value
            End Set
        End Property

        Public Property Address() As String
            Get
                Return Me("Address").ToString()
            End Get
            Set(ByVal value As String)
                Me("Address") = value
            End Set
        End Property

        Public Property CityStatePostal() As String
            Get
                Return Me("CityStatePostal").ToString()
            End Get
            Set(ByVal value As String)
                Me("CityStatePostal") = value
            End Set
        End Property

        Public Function IsAddressNull() As Boolean
            Return Me.IsNull("Address")
        End Function

        Public Function IsCityStatePostalNull() As Boolean
            Return Me.IsNull("CityStatePostal")
        End Function

        Public Function GetProjectRows() As ProjectRow()
            ' Any rename of the relation added in the constructor breaks this lookup.
            Return CType(Me.GetChildRows("FK_Customer_Project"), ProjectRow())
        End Function
    End Class

    Public Class ProjectRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public ReadOnly Property ProjectID() As Integer
            Get
                Return CInt(Me("ProjectID"))
            End Get
        End Property

        Public ReadOnly Property CustomerID() As Integer
            Get
                Return CInt(Me("CustomerID"))
            End Get
        End Property

        ''' <summary>
        ''' These properties are read-only, so projects are filled through the untyped column
        ''' indexer, for example row("Name") = value.
        ''' </summary>
        Public ReadOnly Property Name() As String
            Get
                Return Me("Name").ToString()
            End Get
        End Property

        Public ReadOnly Property ProjectSaveFile() As String
            Get
                ' A null save file path reads as an empty string, not Nothing.
                Return Me("ProjectSaveFile").ToString()
            End Get
        End Property
    End Class

End Class
