Public Class FCSwitchHelper

    Public Shared Function CreateFCSwitch(ByVal filerds As FilerDataSet, ByVal switchName As String, ByVal switchModel As String, _
                                    ByVal numOfInstalledPorts As Integer, Optional ByVal manufacturer As String = Nothing) As FilerDataSet.FCSwitchRow
        ' Fills a new row, adds it to the table, then builds its ports, so the ports are created
        ' against a switch that is already in the data set.
        Dim fcswrow As FilerDataSet.FCSwitchRow = filerds.FCSwitch.NewFCSwitchRow
        fcswrow.Name = switchName
        fcswrow.Model = switchModel
        If manufacturer Is Nothing Then
            ' When no manufacturer is passed, it is taken from SynergyDataManager's entry for the
            ' model.
            fcswrow.Manufacturer = SynergyDataManager.getInstance.getFCSwitch(switchModel).Manufacturer
        Else
            fcswrow.Manufacturer = manufacturer
        End If
        filerds.FCSwitch.AddFCSwitchRow(fcswrow)

        CreateBuiltInPorts(fcswrow, numOfInstalledPorts)

        Return fcswrow
    End Function

    Public Shared Sub updateFCSwitch(ByRef swrow As FilerDataSet.FCSwitchRow, ByVal switchName As String, ByVal switchModel As String, _
                                     ByVal numOfInstalledPorts As Integer, Optional ByVal manufacturer As String = Nothing)
        swrow.Name = switchName
        swrow.Model = switchModel
        If manufacturer Is Nothing Then
            swrow.Manufacturer = SynergyDataManager.getInstance.getFCSwitch(switchModel).Manufacturer
        Else
            swrow.Manufacturer = manufacturer
        End If
        ' EndEdit commits the changed fields before the port count is reconciled.
        swrow.EndEdit()

        CreateBuiltInPorts(swrow, numOfInstalledPorts)
    End Sub

    Public Shared Sub CreateBuiltInPorts(ByVal swrow As FilerDataSet.FCSwitchRow, ByVal numOfInstalledPorts As Integer)
        'NOTE: For expansion ports, use the expansion count for InstalledPorts and set the ExpPortCount.

        'Modify builtin ports if numOfInstalledPorts is different
        Dim filerds As FilerDataSet = swrow.Table.DataSet
        Dim portHelper As New DBHelper(filerds)

        Dim portnum As Long
        Dim startPortnum As Long
        ' Cisco ports are numbered 1 to N and others 0 to N-1. With N = 16, a Cisco switch gets
        ' ports "1".."16" and any other switch gets "0".."15".
        If swrow.Manufacturer = "Cisco" Then
            startPortnum = 1
            portnum = numOfInstalledPorts
        Else
            startPortnum = 0
            portnum = numOfInstalledPorts - 1
        End If
        ' The stored expPortCount is compared with the requested N. A larger stored count deletes
        ' ports whose numeric name is N or above, an equal count returns at once, and a smaller
        ' count adds ports. CInt throws if a port name is not numeric.
        If swrow.expPortCount > numOfInstalledPorts Then
            For Each portrow In swrow.GetFCSwitchPortRows
                If CInt(portrow.Name) >= numOfInstalledPorts Then
                    portrow.Delete()
                End If
            Next
        ElseIf swrow.expPortCount = numOfInstalledPorts Then
            Exit Sub
        Else
            ' With N of 0 or less no ports are added.
            If numOfInstalledPorts > 0 Then
                'Add new builtin ports
                For i As Long = startPortnum To portnum
                    ' A port with the same name on this switch is skipped, so calling this again
                    ' does not create duplicates. With expPortCount 8 and N 16 on a non-Cisco
                    ' switch, only the names among "0".."15" that have no row yet are created.
                    If filerds.FCSwitchPort.Select("Name = '" & i & "' AND SwitchID = " & swrow.SwitchID).Length = 0 Then
                        portHelper.CreateSwitchPort(CStr(i), swrow.SwitchID, -1, FCPortSpeed.Auto, FCPortType.Auto)
                    End If
                Next
            End If
        End If
    End Sub
End Class
