Partial Public Class FilerDataSet

    ''' <summary>A vFiler's row under its older name: vFilers are the MultiStore table's rows.</summary>
    Public Class vFilerRow
        Inherits MultiStoreRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    ''' <summary>A LUN group's row under its older name: a LUN mapped to an iGroup (IGroupMappedLUN).</summary>
    Public Class LUNGroupRow
        Inherits IGroupMappedLUNRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
