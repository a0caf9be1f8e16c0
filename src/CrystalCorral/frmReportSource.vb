Option Explicit On 

Imports Microsoft.Win32
Imports System.Data
Imports System.Data.SqlClient

Namespace CrystalCorral
Public Class frmReportSource

#Region "Declarations"
    Public dt As DataTable
#End Region

    Private Sub frmReportSource_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The node keeps its own source until the user picks a DSN.
        Dim strSource As String = frmMain.TreeView1.SelectedNode.ToolTipText.ToString
        RemoveHandler cbDSN.SelectedIndexChanged, AddressOf cbDSN_SelectedIndexChanged
        Call LoadDSNList()
        ' No DSN stays selected, so picking any one of them, the first too, sets it.
        Me.cbDSN.SelectedIndex = -1
        Me.cbDSN.Text = strSource
        AddHandler cbDSN.SelectedIndexChanged, AddressOf cbDSN_SelectedIndexChanged

    End Sub

    Public Sub LoadDSNList()

        Try
            Me.cbDSN.Items.Clear()
            Dim reg As RegistryKey
            reg = Registry.LocalMachine.OpenSubKey("SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources")
            Using reg

                Dim sKey As String
                ' Only machine-wide system DSNs are listed; each value name under this key is a DSN
                ' name.
                For Each sKey In reg.GetValueNames
                    Me.cbDSN.Items.Add(sKey)
                Next
            End Using
            ' Sorted is on, so this picks the alphabetically first DSN; frmReportSource_Load then
            ' clears it and shows the node's own source in its place. A missing key or an empty list
            ' throws here, and the list stays empty.
            Me.cbDSN.SelectedItem = Me.cbDSN.Items(0) 'set the 1st item of the drop down list as the selected item
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cbDSN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDSN.SelectedIndexChanged
        'add the DSN as tool tip text 
        frmMain.TreeView1.SelectedNode.ToolTipText = Me.cbDSN.Text
        frmMain.ToolStripStatusLabel3.Text = frmMain.TreeView1.SelectedNode.ToolTipText & ":" & frmMain.TreeView1.SelectedNode.Tag

    End Sub
End Class
End Namespace
