Imports System.ComponentModel
Imports System.Resources

''' <summary>
''' Grid, control and list helpers that the tab loads call, with and without the module's name.
''' </summary>
Module CommonAppTools

    'Sets the common look of a result grid; the id names the grid
    Public Sub jnGridViewSetAllProperty(ByVal oGrid As DataGridView, ByVal intGridId As Integer)
        oGrid.ReadOnly = True
        oGrid.AllowUserToAddRows = False
        oGrid.AllowUserToDeleteRows = False
        oGrid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        oGrid.MultiSelect = False
    End Sub

    'Sets a property by name on the control's own thread. A value the property refuses, such as
    'a progress value below the minimum, is skipped.
    Public Sub SetControlPropertyThreadSafe(ByVal oControl As Control, ByVal strPropertyName As String, ByVal oValue As Object)
        If oControl.InvokeRequired Then
            oControl.Invoke(New Action(Sub() SetControlPropertyThreadSafe(oControl, strPropertyName, oValue)))
            Exit Sub
        End If
        Try
            oControl.GetType().GetProperty(strPropertyName).SetValue(oControl, oValue, Nothing)
        Catch ex As Reflection.TargetInvocationException
            Debug.WriteLine(strPropertyName & ": " & ex.InnerException.Message)
        End Try
    End Sub

    Public Sub ArrayListClear(ByVal aArrayList As ArrayList)
        aArrayList.Clear()
    End Sub

    Public Function TrimCRLF(ByVal strIn As String) As String
        If strIn Is Nothing Then Return ""
        Return strIn.Trim(ControlChars.Cr, ControlChars.Lf)
    End Function

    Public Sub DoEventsSafe1()
        Application.DoEvents()
    End Sub

    Public Sub jnGridViewDataBindingThreadSafe(ByVal oGrid As DataGridView, ByVal oDataSource As Object)
        SetControlPropertyThreadSafe(oGrid, "DataSource", oDataSource)
    End Sub

    Public Sub IDataGridView_SuspendLayoutSafe(ByVal oGrid As DataGridView)
        oGrid.SuspendLayout()
    End Sub

    'Unbinds the grid and removes its rows, so that rows can be added to it
    Public Sub IDataGridView_ClearSafe(ByVal oGrid As DataGridView)
        oGrid.DataSource = Nothing
        oGrid.Rows.Clear()
    End Sub

    Public Sub IDataGridView_ResumeLayoutSafe(ByVal oGrid As DataGridView, ByVal bPerformLayout As Boolean)
        oGrid.ResumeLayout(bPerformLayout)
    End Sub

    Public Sub jnGridViewSortFieldFormatThreadSafe(ByVal oGrid As DataGridView, ByVal oColumn As DataGridViewColumn, ByVal eDirection As ListSortDirection)
        oGrid.Sort(oColumn, eDirection)
    End Sub

End Module

Module FormManipulation

    'Disables a control or tab while it is loading and gives it back afterwards
    Public Sub ControlEnableDisable(ByVal oItem As Object, ByVal bLoading As Boolean)
        oItem.Enabled = Not bLoading
    End Sub

End Module

'The user-visible strings of the grids, from Strings.resx
Module ResMan
    Private ReadOnly _oResourceManager As New ResourceManager("jnReportRunnerMonitorDebugger.Strings", GetType(ResMan).Assembly)

    Public Function GetString(ByVal strName As String) As String
        Return _oResourceManager.GetString(strName)
    End Function
End Module

Module CommonBatchFiles

    'Field of a delimited entry, counted from 0; "" past the last field
    Public Function GetInfoField(ByVal strEntry As String, ByVal intIndex As Integer, ByVal strDelimiter As String) As String
        Dim strFields() As String = Split(strEntry, strDelimiter)
        If intIndex < strFields.Length Then Return strFields(intIndex)
        Return ""
    End Function

End Module

Module CommonCoreLibrary

    'Opens a folder, file or address with the program the system gives it. Mono's own shell
    'start fails on Linux, so there the desktop's opener, xdg-open, is started with the path.
    Public Sub ShellExecute(ByVal strPath As String)
        Dim oStart As New ProcessStartInfo(strPath) With {.UseShellExecute = True}
        If IO.Path.DirectorySeparatorChar = "/"c Then
            oStart = New ProcessStartInfo("xdg-open", """" & strPath.Replace("\"c, "/"c) & """") With {.UseShellExecute = False}
        End If
        Try
            Using oProcess As Process = Process.Start(oStart)
            End Using
        Catch ex As Exception
            MsgBox("Unable to open """ & strPath & """: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Module

Namespace Tools
    Public Class FileMethods
        'A whole number with thousands separators, e.g. 1234567 as 1,234,567
        Public Shared Function CommaInsert(ByVal strNumber As String) As String
            Dim lngNumber As Long
            If Long.TryParse(strNumber, lngNumber) Then Return lngNumber.ToString("#,##0")
            Return strNumber
        End Function
    End Class
End Namespace

Module ViewerGridLoad

    Public Function IsClosingFromMainMonitor(ByVal oForm As frmMonitor) As Boolean
        Return oForm.IsDisposed OrElse oForm.Disposing OrElse GetClosing(oForm)
    End Function

    'Ends a grid load: the load that was asked for meanwhile runs next
    Public Sub RunPendingLoad(ByVal oForm As frmMonitor)
        oForm.RunPendingTabLoad()
    End Sub

End Module

''' <summary>
''' What a grid load disables, and gives back when it ends.
''' </summary>
Module GridLoadGuard
    Private ReadOnly _lstDisabled As New List(Of Control)

    Public Sub GridLoadBegin(ByVal oGrid As DataGridView, ByVal oOtherGrid As DataGridView, ByVal oSearch As Control, ByVal oSearchClear As Control, ByVal bLeaveSearchEnabled As Boolean)
        Dim lstControls As New List(Of Control) From {oGrid, oOtherGrid}
        If Not bLeaveSearchEnabled Then lstControls.AddRange({oSearch, oSearchClear})
        For Each oControl As Control In lstControls
            oControl.Enabled = False
            _lstDisabled.Add(oControl)
        Next
    End Sub

    Public Sub GridLoadEnd(ByVal oGrid As DataGridView, ByVal oSearch As Control, ByVal oSearchClear As Control, ByVal bLeaveSearchEnabled As Boolean)
        For Each oControl As Control In _lstDisabled.Concat({oGrid, oSearch, oSearchClear})
            oControl.Enabled = True
        Next
        _lstDisabled.Clear()
        If TypeOf oGrid.FindForm() Is frmMonitor Then frmMonitor_ReEnableControls(CType(oGrid.FindForm(), frmMonitor))
    End Sub

End Module

'Column indexes of the batch log grid
Friend Class ColumnHeader
    Public Const batchId_index As Integer = 0
    Public Const runStart_index As Integer = 1
    Public Const runBatchType_index As Integer = 3
End Class

Friend Enum iReportRunnerTab
    Viewer = 3
End Enum

Friend Delegate Sub CompletionCallback()

''' <summary>
''' The code's hidden strings and numbers. They stay hidden: a string id gives its own digits and
''' a number id gives itself.
''' </summary>
Namespace Global.Singletons
    Friend Module Messages
        Public Function pesString(ByVal intId As Integer) As String
            Return intId.ToString()
        End Function
    End Module

    Friend Module ConstantPool
        Public Function pesInteger(ByVal intId As Integer) As Integer
            Return intId
        End Function
    End Module
End Namespace
