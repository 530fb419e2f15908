Option Strict Off
Option Explicit On

Partial Public Class FilerDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AggregateRow
        Inherits Global.System.Data.DataRow
        
        Private tableAggregate As AggregateDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetUsableSizeNull()
            Me(Me.tableAggregate.UsableSizeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSnapLockNull() As Boolean
            Return Me.IsNull(Me.tableAggregate.SnapLockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSnapLockNull()
            Me(Me.tableAggregate.SnapLockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRootAggrNull() As Boolean
            Return Me.IsNull(Me.tableAggregate.RootAggrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRootAggrNull()
            Me(Me.tableAggregate.RootAggrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsExistingObjectNull() As Boolean
            Return Me.IsNull(Me.tableAggregate.ExistingObjectColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetExistingObjectNull()
            Me(Me.tableAggregate.ExistingObjectColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAdvRGLayoutNull() As Boolean
            Return Me.IsNull(Me.tableAggregate.AdvRGLayoutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAdvRGLayoutNull()
            Me(Me.tableAggregate.AdvRGLayoutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsexpControllerNull() As Boolean
            Return Me.IsNull(Me.tableAggregate.expControllerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetexpControllerNull()
            Me(Me.tableAggregate.expControllerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetRaidGroupRows() As RaidGroupRow()
            If (Me.Table.ChildRelations("FK_Aggregate_RaidGroup") Is Nothing) Then
                Return New RaidGroupRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Aggregate_RaidGroup")),RaidGroupRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetFlexVolRows() As FlexVolRow()
            If (Me.Table.ChildRelations("FK_Aggregate_FlexVol") Is Nothing) Then
                Return New FlexVolRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_Aggregate_FlexVol")),FlexVolRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class FlexVolRow
        Inherits Global.System.Data.DataRow
        
        Private tableFlexVol As FlexVolDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFlexVol = CType(Me.Table,FlexVolDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FlexVolID() As Integer
            Get
                Return CType(Me(Me.tableFlexVol.FlexVolIDColumn),Integer)
            End Get
            Set
                Me(Me.tableFlexVol.FlexVolIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.FilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FilerID' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.FilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VolumeID() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.VolumeIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VolumeID' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.VolumeIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Name() As String
            Get
                Return CType(Me(Me.tableFlexVol.NameColumn),String)
            End Get
            Set
                Me(Me.tableFlexVol.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AggregateID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.AggregateIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AggregateID' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.AggregateIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Size() As Long
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.SizeColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Size' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.SizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Unit() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.UnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Unit' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SnapReserve() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.SnapReserveColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SnapReserve' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.SnapReserveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AutoSize() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.AutoSizeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AutoSize' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.AutoSizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property UsableSpace() As ULong
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.UsableSpaceColumn),ULong)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UsableSpace' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.UsableSpaceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VolumePreset() As String
            Get
                If Me.IsVolumePresetNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableFlexVol.VolumePresetColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFlexVol.VolumePresetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SecurityStyle() As String
            Get
                If Me.IsSecurityStyleNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableFlexVol.SecurityStyleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFlexVol.SecurityStyleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CIFSShare() As String
            Get
                If Me.IsCIFSShareNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableFlexVol.CIFSShareColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFlexVol.CIFSShareColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property vFilerID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.vFilerIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vFilerID' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.vFilerIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SIS() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.SISColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SIS' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.SISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SIS_Schedule() As String
            Get
                If Me.IsSIS_ScheduleNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableFlexVol.SIS_ScheduleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFlexVol.SIS_ScheduleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpaceAllocated() As ULong
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.SpaceAllocatedColumn),ULong)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpaceAllocated' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.SpaceAllocatedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WeeklySnapshots() As UShort
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.WeeklySnapshotsColumn),UShort)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WeeklySnapshots' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.WeeklySnapshotsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NightlySnapshots() As UShort
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.NightlySnapshotsColumn),UShort)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NightlySnapshots' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.NightlySnapshotsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HourlySnapshots() As UShort
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.HourlySnapshotsColumn),UShort)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HourlySnapshots' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.HourlySnapshotsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HourlySchedule() As String
            Get
                If Me.IsHourlyScheduleNull Then
                    Return "(Empty)"
                Else
                    Return CType(Me(Me.tableFlexVol.HourlyScheduleColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFlexVol.HourlyScheduleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FractionalReserve() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.FractionalReserveColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FractionalReserve' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.FractionalReserveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SnapshotAutoDelete() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.SnapshotAutoDeleteColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SnapshotAutoDelete' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.SnapshotAutoDeleteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VolumeAutoGrow() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.VolumeAutoGrowColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VolumeAutoGrow' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.VolumeAutoGrowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TryFirst() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.TryFirstColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TryFirst' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.TryFirstColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VolumeAutoGrowIncrement() As String
            Get
                If Me.IsVolumeAutoGrowIncrementNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableFlexVol.VolumeAutoGrowIncrementColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFlexVol.VolumeAutoGrowIncrementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VolumeAutoGrowIncrementUnit() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.VolumeAutoGrowIncrementUnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VolumeAutoGrowIncrementUnit' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.VolumeAutoGrowIncrementUnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VolumeAutoGrowMax() As String
            Get
                If Me.IsVolumeAutoGrowMaxNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableFlexVol.VolumeAutoGrowMaxColumn),String)
                End If
            End Get
            Set
                Me(Me.tableFlexVol.VolumeAutoGrowMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VolumeAutoGrowMaxUnit() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.VolumeAutoGrowMaxUnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VolumeAutoGrowMaxUnit' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.VolumeAutoGrowMaxUnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RootVolume() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.RootVolumeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RootVolume' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.RootVolumeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ExistingObject() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.ExistingObjectColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExistingObject' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.ExistingObjectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VSMDestination() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.VSMDestinationColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VSMDestination' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.VSMDestinationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SizeOfContents() As Long
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.SizeOfContentsColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SizeOfContents' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.SizeOfContentsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property expController() As String
            Get
                Try 
                    Return CType(Me(Me.tableFlexVol.expControllerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'expController' in table 'FlexVol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFlexVol.expControllerColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
