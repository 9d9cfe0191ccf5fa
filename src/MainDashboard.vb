' Partial ribbon form that builds its designer controls in the constructor, holds four independent
' binding sources and some string state, and frees the designer component container when disposed.
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports System.Drawing.Printing
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils

Partial Public Class MainDashboard
    Inherits RibbonForm

    'Required by the Windows Form Designer

    Private Property bs_admin As BindingSource = New BindingSource
    Private Property bs_operator As BindingSource = New BindingSource
    Private Property bs_agent As BindingSource = New BindingSource
    Private Property bs_games As BindingSource = New BindingSource
    Dim directLogout As Boolean = False
    Dim selectedOperator As String = ""
    Dim selectedreport As String = ""
    Dim filtermode As String = ""
    Public provider As String = ""

    ''' <summary>
    ''' Designer controls only exist after InitializeComponent returns, so later setup must follow
    ''' it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped during finalization and when the designer never created a component container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always reached, so base cleanup runs either way.
        MyBase.Dispose(disposing)
    End Sub

End Class
