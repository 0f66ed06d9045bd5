' Partial Windows form that keeps SQL Server Compact tables and adapters for norms and for another
' table, plus a current test number and position; the constructor builds the controls, and Dispose
' releases the component container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Tests
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim normsTable As DataTable
    Dim normsAdapter As SqlServerCe.SqlCeDataAdapter
    Dim qTable As DataTable
    Dim qAdapter As SqlServerCe.SqlCeDataAdapter
    Dim curTest As Short
    Dim newPos As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is only disposed on an explicit dispose call, and only when it was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, base disposal still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
