Imports System
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports System.Data.SqlClient
Imports com.galdalor.pelnevan.synergy.AsupWrangler
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCUA
    Inherits com.galdalor.pelnevan.synergy.pluginAPI.SynergyForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tb_expansionDrives As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tb_currentDriveCount As System.Windows.Forms.TextBox
    Friend WithEvents numberofshelves As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tb_maxDriveCount As System.Windows.Forms.TextBox
    Friend WithEvents tb_expansionTB As System.Windows.Forms.TextBox
    Friend WithEvents Numberofloops As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tb_currentRawTB As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tb_maxRawTB As System.Windows.Forms.TextBox
    Friend WithEvents freePorts As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents usedPorts As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents installedPorts As System.Windows.Forms.TextBox
    Friend WithEvents Quantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents driveType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents capacity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Speed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents existingLoop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DisttoNextShelf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents multipathGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mpNo As System.Windows.Forms.RadioButton
    Friend WithEvents mpYes As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel

    'partner system stuff
    'this is system info
    Private systemStream As System.IO.Stream

    'this the partner system info
    Private partnerStream As System.IO.Stream

    'this when importing a saved system its the same as partner

#Region "variables"
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose runs even if disposing the component
        ' container throws. The form's own handle and the base class's resources are therefore
        ' released either way.
        Try
            ' components is Nothing when no container-owned component was created. The disposing
            ' test skips managed cleanup when Dispose is reached from a finalizer with False,
            ' because other managed objects may already have been collected by then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call comes last, so components owned by the container are released before
            ' the form tears down its window and the child controls it owns.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
