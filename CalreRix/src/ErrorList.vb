''' <summary>
''' The design check's result: table List holds one row per error or warning, with the object's ID,
''' the message, the controller (or cluster) it belongs to, the object's type and name, and
''' "Error" or "Warning".
''' </summary>
<Serializable()> _
Public Class ErrorList
    Inherits DataSet

    ''' <summary>
    ''' Set once in the constructor; List returns this same instance, which Tables also holds.
    ''' </summary>
    Private tableList As ListDataTable

    Public Sub New()
        ' The DataSet is named "ErrorList", which becomes the root element name when it is written
        ' as XML.
        MyBase.New("ErrorList")
        Me.tableList = New ListDataTable()
        Me.Tables.Add(Me.tableList)
    End Sub

    Public ReadOnly Property List() As ListDataTable
        Get
            Return Me.tableList
        End Get
    End Property

    Public Class ListDataTable
        Inherits TypedTableBase(Of ListRow)

        Public Sub New()
            MyBase.New()
            Me.TableName = "List"
            Me.Columns.Add("ID", GetType(Long))
            Me.Columns.Add("Description", GetType(String))
            Me.Columns.Add("Filer", GetType(String))
            Me.Columns.Add("ObjectType", GetType(String))
            Me.Columns.Add("ObjectName", GetType(String))
            Me.Columns.Add("ErrorWarning", GetType(String))
        End Sub

        ''' <summary>
        ''' Values go in by column position, so the argument order must match the column order set
        ''' in the constructor, and ID must convert to Long.
        ''' </summary>
        Public Function AddListRow(ByVal ID As Long, ByVal Description As String, ByVal Filer As String, ByVal ObjectType As String, ByVal ObjectName As String, ByVal ErrorWarning As String) As ListRow
            Dim row As ListRow = CType(Me.NewRow(), ListRow)
            row.ItemArray = New Object() {ID, Description, Filer, ObjectType, ObjectName, ErrorWarning}
            Me.Rows.Add(row)
            Return row
        End Function

        ''' <summary>
        ''' Clone and Copy call this, so copies keep the typed table and its six columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ListDataTable()
        End Function

        ''' <summary>
        ''' NewRow goes through this, which is why the CType to ListRow in AddListRow succeeds.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ListRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ListRow)
        End Function
    End Class

    Public Class ListRow
        Inherits DataRow

        ''' <summary>
        ''' Friend, so code outside this assembly gets rows only through the table's NewRow.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public ReadOnly Property ID() As Long
            Get
                ' CLng throws on a null ID, while the string getters below turn a null into an
                ' empty string through DBNull.ToString.
                Return CLng(Me("ID"))
            End Get
        End Property

        Public ReadOnly Property Description() As String
            Get
                Return Me("Description").ToString()
            End Get
        End Property

        Public ReadOnly Property Filer() As String
            Get
                Return Me("Filer").ToString()
            End Get
        End Property

        Public ReadOnly Property ObjectType() As String
            Get
                Return Me("ObjectType").ToString()
            End Get
        End Property

        Public Property ObjectName() As String
            Get
                Return Me("ObjectName").ToString()
            End Get
            Set(ByVal value As String)
                ' ObjectName is the only settable column, so it can be changed after the row is
                ' added.
                Me("ObjectName") = value
            End Set
        End Property

        Public ReadOnly Property ErrorWarning() As String
            Get
                Return Me("ErrorWarning").ToString()
            End Get
        End Property
    End Class

End Class
