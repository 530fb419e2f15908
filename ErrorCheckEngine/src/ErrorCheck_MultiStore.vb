Module ErrorCheck_MultiStore
    ''' <summary>
    ''' For each vFiler, adds an Error when no root flexvol is set and another when no protocol is
    ''' allowed. Both checks skip DR vFilers, and a null DRvFiler counts as not DR.
    ''' </summary>
    Friend Sub Check_MultiStore(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)
        Dim Details As String
        Dim DBH As New CalreRix.DBHelper(FilerDS)
        Dim sNodeIDENT As String
        Dim sType As String
        For Each drMS As CalreRix.FilerDataSet.MultiStoreRow In FilerDS.MultiStore
            sNodeIDENT = DBH.GetHostnamebyFilerID(drMS.FilerID)
            sType = "MultiStore"
            ' A negative RootStorageUnitID means no root unit is assigned. The vfiler0 exemption
            ' uses an exact, case-sensitive name compare.
            If drMS.RootStorageUnitID < 0 Then
                ' A Q or L is OK on vFiler0, otherwise we do care.
                If drMS.Name <> "vfiler0" Then
                    If drMS.IsDRvFilerNull OrElse drMS.DRvFiler = False Then
                        Details = "vFiler " & drMS.Name & " does not have a root storage unit (flexvol) defined"
                        ErrDS.List.AddListRow(drMS.vFilerID, Details, sNodeIDENT, _
                                  sType, drMS.Name, "Error")
                    End If
                End If
            End If
            ' The Error is added only when all six protocol flags are False. Any single allowed
            ' protocol passes.
            If (drMS.protoCIFS = False) AndAlso (drMS.protoFTP = False) AndAlso (drMS.protoHTTP = False) AndAlso (drMS.protoiSCSI = False) AndAlso (drMS.protoNFS = False) AndAlso (drMS.protoRSH = False) Then
                If drMS.IsDRvFilerNull OrElse drMS.DRvFiler = False Then
                    Details = "vFiler " & drMS.Name & " does not have any allowed protocols"
                    ErrDS.List.AddListRow(drMS.vFilerID, Details, sNodeIDENT, _
                               sType, drMS.Name, "Error")
                End If
            End If

        Next

    End Sub

End Module
