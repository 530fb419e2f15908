' Gives array-LUN rows typed ClusterID and DrivesCount accessors with defaults for null, and lets
' a storage system row fetch its array LUNs by matching ClusterID.
Partial Public Class FilerDataSet

    ''' <summary>An array LUN belongs to a storage system (ClusterID) and stands for DrivesCount of its drives.</summary>
    Partial Public Class VSeriesLUNRow

        Public Property ClusterID() As Integer
            Get
                ' Null reads as -1, but the column stays null, so the filter in GetVSeriesLUNRows
                ' never returns such a row.
                Return If(Me.IsNull(Me.tableVSeriesLUN.ClusterIDColumn), -1, CType(Me(Me.tableVSeriesLUN.ClusterIDColumn), Integer))
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableVSeriesLUN.ClusterIDColumn) = value
            End Set
        End Property

        Public Property DrivesCount() As Integer
            Get
                Return If(Me.IsNull(Me.tableVSeriesLUN.DrivesCountColumn), 0, CType(Me(Me.tableVSeriesLUN.DrivesCountColumn), Integer))
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableVSeriesLUN.DrivesCountColumn) = value
            End Set
        End Property
    End Class

    Partial Public Class StorageSystemRow

        ''' <summary>The storage system's array LUNs.</summary>
        Public Function GetVSeriesLUNRows() As VSeriesLUNRow()
            ' Example: a ClusterID of 3 gives the filter "ClusterID = 3", and no match gives an
            ' empty array.
            Return CType(CType(Me.Table.DataSet, FilerDataSet).VSeriesLUN.Select("ClusterID = " & Me.ClusterID), VSeriesLUNRow())
        End Function
    End Class

End Class
