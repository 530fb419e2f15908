Option Strict Off
Option Explicit On

Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FilerRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetPCICardsRows() As PCICardsRow()
            If (Me.Table.ChildRelations("FK_Filer_PCICards") Is Nothing) Then
                Return New PCICardsRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_PCICards")),PCICardsRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetLUNRows() As LUNRow()
            If (Me.Table.ChildRelations("FK_Filer_LUN") Is Nothing) Then
                Return New LUNRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_LUN")),LUNRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetShelfModuleRows() As ShelfModuleRow()
            If (Me.Table.ChildRelations("FK_Filer_ShelfModule") Is Nothing) Then
                Return New ShelfModuleRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_ShelfModule")),ShelfModuleRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetVolumeRows() As VolumeRow()
            If (Me.Table.ChildRelations("FK_Filer_Volume") Is Nothing) Then
                Return New VolumeRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_Volume")),VolumeRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetSnapMirrorRowsByFK_Filer_SnapMirror1() As SnapMirrorRow()
            If (Me.Table.ChildRelations("FK_Filer_SnapMirror1") Is Nothing) Then
                Return New SnapMirrorRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_SnapMirror1")),SnapMirrorRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetSnapMirrorRowsByFK_Filer_SnapMirror() As SnapMirrorRow()
            If (Me.Table.ChildRelations("FK_Filer_SnapMirror") Is Nothing) Then
                Return New SnapMirrorRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_SnapMirror")),SnapMirrorRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetNFSExportRows() As NFSExportRow()
            If (Me.Table.ChildRelations("FK_Filer_NFSExport") Is Nothing) Then
                Return New NFSExportRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_NFSExport")),NFSExportRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetCIFSShareRows() As CIFSShareRow()
            If (Me.Table.ChildRelations("FK_Filer_CIFSShare") Is Nothing) Then
                Return New CIFSShareRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_CIFSShare")),CIFSShareRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetNetworkInterfaceRows() As NetworkInterfaceRow()
            If (Me.Table.ChildRelations("FK_Filer_NetworkInterface") Is Nothing) Then
                Return New NetworkInterfaceRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_NetworkInterface")),NetworkInterfaceRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetVIFRows() As VIFRow()
            If (Me.Table.ChildRelations("FK_Filer_VIF") Is Nothing) Then
                Return New VIFRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_VIF")),VIFRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetQtreeRows() As QtreeRow()
            If (Me.Table.ChildRelations("FK_Filer_Qtree") Is Nothing) Then
                Return New QtreeRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_Qtree")),QtreeRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetTradVolRows() As TradVolRow()
            If (Me.Table.ChildRelations("FK_Filer_TradVol") Is Nothing) Then
                Return New TradVolRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_TradVol")),TradVolRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetDiskAllocationRows() As DiskAllocationRow()
            If (Me.Table.ChildRelations("FK_Filer_DiskAllocation") Is Nothing) Then
                Return New DiskAllocationRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_DiskAllocation")),DiskAllocationRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetFilerPortRows() As FilerPortRow()
            If (Me.Table.ChildRelations("FK_Filer_FilerPort") Is Nothing) Then
                Return New FilerPortRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_FilerPort")),FilerPortRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetiGroupRows() As iGroupRow()
            If (Me.Table.ChildRelations("FK_Filer_iGroup") Is Nothing) Then
                Return New iGroupRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_iGroup")),iGroupRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetFlexVolRows() As FlexVolRow()
            If (Me.Table.ChildRelations("FK_Filer_FlexVol") Is Nothing) Then
                Return New FlexVolRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_FlexVol")),FlexVolRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetAggregateRows() As AggregateRow()
            If (Me.Table.ChildRelations("FK_Filer_Aggregate") Is Nothing) Then
                Return New AggregateRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_Aggregate")),AggregateRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetMultiStoreRows() As MultiStoreRow()
            If (Me.Table.ChildRelations("FK_Filer_MultiStore") Is Nothing) Then
                Return New MultiStoreRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_MultiStore")),MultiStoreRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetIPSpaceRows() As IPSpaceRow()
            If (Me.Table.ChildRelations("FK_Filer_IPSpace") Is Nothing) Then
                Return New IPSpaceRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Filer_IPSpace")),IPSpaceRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class IPSpaceRow
        Inherits Global.System.Data.DataRow
        
        Private tableIPSpace As IPSpaceDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableIPSpace = CType(Me.Table,IPSpaceDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property IPSpaceID() As Integer
            Get
                Return CType(Me(Me.tableIPSpace.IPSpaceIDColumn),Integer)
            End Get
            Set
                Me(Me.tableIPSpace.IPSpaceIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableIPSpace.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name' in table 'IPSpace' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIPSpace.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableIPSpace.FilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FilerID' in table 'IPSpace' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIPSpace.FilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DefaultRoute() As String
            Get
                If Me.IsDefaultRouteNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableIPSpace.DefaultRouteColumn),String)
                End If
            End Get
            Set
                Me(Me.tableIPSpace.DefaultRouteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property expController() As String
            Get
                Try 
                    Return CType(Me(Me.tableIPSpace.expControllerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'expController' in table 'IPSpace' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIPSpace.expControllerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerRow() As FilerRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_Filer_IPSpace")),FilerRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_Filer_IPSpace"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableIPSpace.NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNameNull()
            Me(Me.tableIPSpace.NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFilerIDNull() As Boolean
            Return Me.IsNull(Me.tableIPSpace.FilerIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFilerIDNull()
            Me(Me.tableIPSpace.FilerIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDefaultRouteNull() As Boolean
            Return Me.IsNull(Me.tableIPSpace.DefaultRouteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDefaultRouteNull()
            Me(Me.tableIPSpace.DefaultRouteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsexpControllerNull() As Boolean
            Return Me.IsNull(Me.tableIPSpace.expControllerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetexpControllerNull()
            Me(Me.tableIPSpace.expControllerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetNetworkInterfaceRows() As NetworkInterfaceRow()
            If (Me.Table.ChildRelations("FK_IPSpace_NetworkInterface") Is Nothing) Then
                Return New NetworkInterfaceRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_IPSpace_NetworkInterface")),NetworkInterfaceRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetVIFRows() As VIFRow()
            If (Me.Table.ChildRelations("IPSpace_VIF") Is Nothing) Then
                Return New VIFRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("IPSpace_VIF")),VIFRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetMultiStoreRows() As MultiStoreRow()
            If (Me.Table.ChildRelations("IPSpace_MultiStore") Is Nothing) Then
                Return New MultiStoreRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("IPSpace_MultiStore")),MultiStoreRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MultiStoreRow
        Inherits Global.System.Data.DataRow
        
        Private tableMultiStore As MultiStoreDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMultiStore = CType(Me.Table,MultiStoreDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property vFilerID() As Integer
            Get
                Return CType(Me(Me.tableMultiStore.vFilerIDColumn),Integer)
            End Get
            Set
                Me(Me.tableMultiStore.vFilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMultiStore.FilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FilerID' in table 'MultiStore' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMultiStore.FilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableMultiStore.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name' in table 'MultiStore' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMultiStore.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property IPSpaceID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMultiStore.IPSpaceIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IPSpaceID' in table 'MultiStore' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMultiStore.IPSpaceIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property IPAddress() As String
            Get
                If Me.IsIPAddressNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableMultiStore.IPAddressColumn),String)
                End If
            End Get
            Set
                Me(Me.tableMultiStore.IPAddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _Interface() As String
            Get
                If Me.Is_InterfaceNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableMultiStore.InterfaceColumn),String)
                End If
            End Get
            Set
                Me(Me.tableMultiStore.InterfaceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RootStorageUnitID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMultiStore.RootStorageUnitIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RootStorageUnitID' in table 'MultiStore' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMultiStore.RootStorageUnitIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property protoCIFS() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMultiStore.protoCIFSColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'protoCIFS' in table 'MultiStore' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMultiStore.protoCIFSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property protoNFS() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMultiStore.protoNFSColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'protoNFS' in table 'MultiStore' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMultiStore.protoNFSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property protoiSCSI() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMultiStore.protoiSCSIColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'protoiSCSI' in table 'MultiStore' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMultiStore.protoiSCSIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property protoRSH() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMultiStore.protoRSHColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'protoRSH' in table 'MultiStore' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMultiStore.protoRSHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property protoFTP() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMultiStore.protoFTPColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'protoFTP' in table 'MultiStore' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMultiStore.protoFTPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property protoHTTP() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMultiStore.protoHTTPColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'protoHTTP' in table 'MultiStore' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMultiStore.protoHTTPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DRvFiler() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMultiStore.DRvFilerColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DRvFiler' in table 'MultiStore' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMultiStore.DRvFilerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SourceVFilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMultiStore.SourceVFilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SourceVFilerID' in table 'MultiStore' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMultiStore.SourceVFilerIDColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
