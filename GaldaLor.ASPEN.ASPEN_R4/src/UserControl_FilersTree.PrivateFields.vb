Imports System.Data.SqlClient

Imports SynergyPluginAPI
Imports SDSBase
Imports Syncfusion.Windows.Forms.Tools
Imports Syncfusion.Windows.Forms.Tree
Imports GaldaLor.FilerTrees.TreeNodes
Imports Syncfusion.Windows.Forms

Imports CalreRix.FilerDataSet
Imports Plugin_Output_Word_Modular
Imports GaldaLor.MyPortfolio.Interface
Imports SynergyPluginAPI.GaldaLor.Synergy.Plugin
Imports ModelSupport
Imports GaldaLor.Synergy.Plugin.Interfaces

Partial Public Class UserControl_FilersTree
  Inherits SDSBaseUserControl

  ''' <summary>
  ''' Like listView1 and its column header, this field is Private, so only this class can reach it,
  ''' unlike the Friend controls around it.
  ''' </summary>
  Private WithEvents HighLighterColor As Syncfusion.Windows.Forms.Tools.ButtonEdit
  Private WithEvents listView1 As System.Windows.Forms.ListView
  Private WithEvents columnHeader1 As System.Windows.Forms.ColumnHeader

  ''' <summary>
  ''' Any Handles clause on one of these table fields follows whichever table is currently assigned
  ''' to it. Setting a field to Nothing detaches those handlers but leaves the table itself
  ''' unchanged.
  ''' </summary>
  Private WithEvents myStorageSystemTable As CalreRix.FilerDataSet.StorageSystemDataTable
  Private WithEvents myFilerTable As CalreRix.FilerDataSet.FilerDataTable
  Private WithEvents myAggrTable As CalreRix.FilerDataSet.AggregateDataTable
  Private WithEvents myFlexvolTable As CalreRix.FilerDataSet.FlexVolDataTable
  Private WithEvents myQtreeTable As CalreRix.FilerDataSet.QtreeDataTable
  Private WithEvents myLUNTable As CalreRix.FilerDataSet.LUNDataTable
  Private WithEvents myShelvesTable As CalreRix.FilerDataSet.DiskShelfDataTable
  Private WithEvents myNetworkTable As CalreRix.FilerDataSet.NetworkInterfaceDataTable
  Private WithEvents myIPSpaceTable As CalreRix.FilerDataSet.IPSpaceDataTable
  Private WithEvents myvFilerTable As CalreRix.FilerDataSet.MultiStoreDataTable
  Private WithEvents myVIFTable As CalreRix.FilerDataSet.VIFDataTable

  ' declare events

End Class
