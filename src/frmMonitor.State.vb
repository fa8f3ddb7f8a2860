' Holds the monitor form's constructor and disposal, plus private state any part of this partial
' class can share: log directories, good/bad lists for batch, event-server and viewer sources with
' matching loaded flags and error strings, process and counter fields, a string cache, a job meter
' tooltip and grid-load guards.
Partial Public Class frmMonitor
    Inherits DevComponents.DotNetBar.Office2007Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if releasing the components throws.
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    Private strBatchLogFileDirectory As String = ""
    Private strViewerLogFileDirectory As String = ""

    ''' <summary>
    ''' The loaded flag starts False and is kept apart from the list, so an empty list can still
    ''' tell "loaded, nothing found" from "not loaded yet".
    ''' </summary>
    Dim aArrayListGoodBadBatch As New ArrayList
    Dim bArrayListGoodBadBatchLoaded As Boolean = False

    Dim aArrayListGoodBadEventServer As New ArrayList
    Dim bArrayListGoodBadEventServerLoaded As Boolean = False

    Dim aArrayListGoodBadViewer As New ArrayList
    Dim bArrayListGoodBadViewerLoaded As Boolean = False

    Private _Native As New NativeMethods
    Private _TotalReportRunnerProcessesRunning As Integer = 0
    Private _bProcessInfoCollectionRunning As Boolean = False
    ''' <summary>
    ''' No comparer is given, so keys compare case-sensitively.
    ''' </summary>
    Private _oProcessInfoCache As New Dictionary(Of String, String)
    Private _bCounterErrorLogged As Boolean = False
    Private _bMetersPrimed As Boolean = False
    Private _oJobMeterToolTip As New ToolTip()

    Private strBatchLoadError As String = ""
    Private strEventServerLoadError As String = ""
    Private strViewerLoadError As String = ""

    Private _bGridLoadBusy As Boolean = False
    Private _iPendingTabLoad As Integer = 0

End Class
