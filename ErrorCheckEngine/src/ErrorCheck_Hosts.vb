#Region " Using directives  "

Imports System.data.sqlclient
#End Region

#Region "ErrorCheck_Hosts"
Module ErrorCheck_Hosts

    ''' <summary>
    ''' Makes two passes over the hosts. The first collects each distinct non-empty ClusterGroup
    ''' of hosts whose OS matches the pattern Windows*, and reports an Error for hosts running
    ''' SnapDrive for Windows 5 with no service account. The second compares service accounts
    ''' within each collected group.
    ''' </summary>
    Friend Sub Check_Hosts(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)
        Const SECTION = "Host"
        Dim ht As CalreRix.FilerDataSet.HostRow
        Dim htgrouplist As New List(Of String)
        htgrouplist.Clear()
        For Each ht In FilerDS.Host
            If ht.OS Like "Windows*" Then
                'find unique cluster groups
                If Not ht.IsClusterGroupNull AndAlso ht.ClusterGroup <> "" AndAlso Not htgrouplist.Contains(ht.ClusterGroup) Then htgrouplist.Add(ht.ClusterGroup)
            End If
            'check for blank snapdrive user name
            If Not ht.IsSnapDriveNull AndAlso ht.SnapDrive = "SnapDrive for Windows 5" Then
                If ht.IsSnapDriveSvcAccountNull OrElse ht.SnapDriveSvcAccount = "" Then
                    Dim errmsg As String = "Host " & ht.Hostname & " SnapDrive Service Account is not defined. "
                    ErrDS.List.AddListRow(ht.HostID, errmsg, ht.Hostname, SECTION, ht.Hostname, "Error")
                End If
            End If

        Next

        'loop to find snapdrive user across clustergroups
        Dim htclustergrp As String
        Dim htcount As Int64
        For Each htclustergrp In htgrouplist
            Dim accountuser As String = Nothing
            htcount = 0
            ' Doubling single quotes escapes them inside the DataTable filter. The filter
            ' matches on ClusterGroup only, so hosts of any OS in that group are compared.
            Dim htarr As CalreRix.FilerDataSet.HostRow() = CType(FilerDS.Host.Select("ClusterGroup = '" + htclustergrp.Replace("'", "''") + "'"), CalreRix.FilerDataSet.HostRow()) 'need to cast and declare as HostRow(), Select returns "DataRow()"
            For Each ht In htarr
                'checks to see if antoher snapdrive account used in cluster group
                htcount = htcount + 1
                ' Each host is compared with the one before it, not with the first: accounts
                ' a, a, b flag only the third host, while a, b, a flag the second and third.
                If htcount > 1 AndAlso accountuser <> ht.SnapDriveSvcAccount Then
                    Dim errmsg As String = "Host " & ht.Hostname & " in Cluster Group " & htclustergrp & " has a different SnapDrive Service Account than other members of the ClusterGroup."
                    ErrDS.List.AddListRow(ht.HostID, errmsg, ht.Hostname, SECTION, ht.Hostname, "Error")
                End If
                accountuser = ht.SnapDriveSvcAccount
            Next
        Next


    End Sub

End Module
#End Region
