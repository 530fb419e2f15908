#Region " Using directives  "
Imports System
Imports System.data.sqlclient
Imports CalreRix.FilerDataSet
#End Region

#Region "ErrorCheck_iGroups"
Module ErrorCheck_iGroups

    ''' <summary>
    ''' Reports every iGroup with no iGroupMember rows. The severity set from Existing (Warning when
    ''' true, Error otherwise) is used only when a LUN on the same filer is mapped to the iGroup by
    ''' name. An unused empty iGroup is always a Warning.
    ''' </summary>
    Friend Sub Check_iGroups(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)
        Dim db As CalreRix.DBHelper
        db = New CalreRix.DBHelper(FilerDS)
        Dim Hostname As String
        Dim iGrp As iGroupRow
        Dim msg As String = Nothing
        Dim type As String = Nothing
        Dim section As String = Nothing
        For Each iGrp In FilerDS.iGroup
            Hostname = db.GetHostnamebyFilerID(iGrp.FilerID)
            section = "iGroups"
            If iGrp.Existing = True Then
                type = "Warning"
            Else
                type = "Error"
            End If

            msg = IIf(iGrp.Existing = True, "(ASUP Imported)", "")
            If FilerDS.iGroupMember.Select("iGroupID = " & iGrp.iGroupID).Length = 0 Then
                ' The name's single quotes are doubled so the DataTable filter expression stays
                ' valid.
                If FilerDS.LUN.Select("MappedTo = " & "'" & iGrp.Name.Replace("'", "''") & "' AND FilerID = " & iGrp.FilerID).Length > 0 Then
                    msg = "iGroup " & iGrp.Name & " contains no initiators"
                    ErrDS.List.AddListRow(iGrp.iGroupID, msg, Hostname, section, iGrp.Name, type)
                Else
                    msg = "iGroup " & iGrp.Name & " contains no initiators"
                    ErrDS.List.AddListRow(iGrp.iGroupID, msg, Hostname, section, iGrp.Name, "Warning")
                End If
            End If
        Next
    End Sub

End Module
#End Region
