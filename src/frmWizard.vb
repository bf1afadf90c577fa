Imports System.IO

Public Class frmWizard
    ''' <summary>
    ''' The project's .conf path, set by the caller before ShowDialog. It is read when the project
    ''' has no choice yet.
    ''' </summary>
    Public configFile As String = ""

    ''' <summary>The choice read by loadConfigFile, shown by the next Load; Nothing otherwise.</summary>
    Private LoadedChoice As List(Of String)

    ''' <summary>
    ''' One row per module: its name as addTreeNodes spells it, the kind it is a variant of (a
    ''' project takes one variant of a kind), then the board pins and the microcontroller resources
    ''' that its Rhino library file takes.
    ''' </summary>
    Private Shared ReadOnly ModuleTable()() As String = { _
        New String() {"UART", "", "PD0 PD1", "USART"}, _
        New String() {"REMOTE", "", "PD2", ""}, _
        New String() {"ADC", "", "PA0 PA1 PA2 PA3 PA4 PA5 PA6 PA7", "ADC"}, _
        New String() {"LCD", "", "PC2 PC3 PC4 PC5 PC6 PC7", ""}, _
        New String() {"PSX", "", "PB4 PB5 PB6 PB7", ""}, _
        New String() {"Motor1", "motor", "PB3 PD3 PD4 PD5 PD6 PD7 PC4 PC5 PC6 PC7", "Timer0 Timer2"}, _
        New String() {"Motor2", "motor", "PB3 PD3 PD4 PD5 PD6 PD7", "Timer0 Timer2"}, _
        New String() {"Motor3", "motor", "PB3 PD3 PD4 PD5 PD6 PD7 PC4 PC5", "Timer0 Timer2"}, _
        New String() {"Motor4", "motor", "PB3 PD3 PD4 PD5 PD6 PD7", ""}, _
        New String() {"Stepper1", "stepper", "PB3 PD3 PD4 PD5 PD6 PD7 PC4 PC5 PC6 PC7", ""}, _
        New String() {"Stepper2", "stepper", "PB3 PD3 PD4 PD5 PD6 PD7", ""}, _
        New String() {"Servo1", "servo", "PC0 PC1 PC2 PC3 PC4 PC5 PC6 PC7", "Timer1"}, _
        New String() {"Servo2", "servo", "PC2 PC3 PC4 PC5 PC6 PC7", "Timer1"}, _
        New String() {"Servo3", "servo", "PC4 PC5 PC6 PC7", "Timer1"}, _
        New String() {"Servo4", "servo", "PC6 PC7", "Timer1"}, _
        New String() {"Sharp", "", "PA0 PA1 PA2 PA3 PA4 PA5 PA6 PA7", "ADC"}, _
        New String() {"UltrasonicSensor", "", "PA0 PA1 PA2 PA3 PA4 PA5 PA6 PA7", ""}, _
        New String() {"I2C", "", "PC0 PC1", "TWI"}, _
        New String() {"I2C_Slave", "", "PC0 PC1", "TWI"}, _
        New String() {"I2CServo", "", "PC0 PC1", "TWI"}, _
        New String() {"IOA", "", "PA0 PA1 PA2 PA3 PA4 PA5 PA6 PA7", ""}}

    ' This will load the configuration for this file to variables: one module name a line.
    Public Sub loadConfigFile(ByVal path As String)
        LoadedChoice = New List(Of String)
        For Each ModuleName As String In File.ReadAllLines(path)
            If ModuleName.Trim() <> "" Then LoadedChoice.Add(ModuleName.Trim())
        Next
    End Sub

    Public Sub frmWizard_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The choice comes from a loaded .conf, else from the project (mdiMain.grdResForSave),
        ' else from the project's .conf file.
        Dim Chosen As List(Of String) = LoadedChoice
        If Chosen Is Nothing Then
            Chosen = New List(Of String)
            For Each Row As DataGridViewRow In mdiMain.grdResForSave.Rows
                Chosen.Add(CStr(Row.Cells(0).Value))
            Next
            If Chosen.Count = 0 AndAlso File.Exists(configFile) Then
                loadConfigFile(configFile)
                Chosen = LoadedChoice
            End If
        End If
        LoadedChoice = Nothing

        grd.Rows.Clear()
        For Each Entry As String() In ModuleTable
            grd.Rows.Add(Entry(0), Chosen.Exists(Function(Name) String.Equals(Name, Entry(0), StringComparison.OrdinalIgnoreCase)))
        Next
        ShowStatus()
    End Sub

    ''' <summary>Applies the choice to the program: grdResForSave, configText and the snippet tree.</summary>
    Public Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        mdiMain.grdResForSave.Rows.Clear()
        mdiMain.configText = ""
        mdiMain.tree.Nodes.Clear()
        mdiMain.tree.Nodes.Add("FUNCTIONS", "FUNCTIONS", 0, 0)
        mdiMain.tree.Nodes.Add("OUTPUT MODULES")
        mdiMain.tree.Nodes.Add("INPUTS")
        mdiMain.tree.Nodes.Add("VARIABLES")
        mdiMain.addTreeNodes("start")
        For Each Row As DataGridViewRow In grd.Rows
            If CBool(Row.Cells(1).Value) Then
                mdiMain.grdResForSave.Rows.Add(Row.Cells(0).Value)
                mdiMain.configText &= Row.Cells(0).Value & vbCrLf
                mdiMain.addTreeNodes(Row.Cells(0).Value)
            End If
        Next
        If Visible Then Close()
    End Sub

    ''' <summary>A click on a check box takes effect at once, not when the cell is left.</summary>
    Private Sub grd_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grd.CellContentClick
        grd.EndEdit()
    End Sub

    ''' <summary>A module just chosen replaces the other variant of its kind.</summary>
    Private Sub grd_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grd.CellValueChanged
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 1 Then Exit Sub
        Dim Kind As String = ModuleTable(e.RowIndex)(1)
        If Kind <> "" AndAlso CBool(grd.Rows(e.RowIndex).Cells(1).Value) Then
            For Each Row As DataGridViewRow In grd.Rows
                If Row.Index <> e.RowIndex AndAlso ModuleTable(Row.Index)(1) = Kind Then Row.Cells(1).Value = False
            Next
        End If
        ShowStatus()
    End Sub

    ''' <summary>
    ''' Lists each pin and resource that the chosen modules take with the modules that take it;
    ''' one taken by more than one module is shown in red.
    ''' </summary>
    Private Sub ShowStatus()
        Dim Pins As New SortedDictionary(Of String, List(Of String))
        Dim Resources As New SortedDictionary(Of String, List(Of String))
        For Each Row As DataGridViewRow In grd.Rows
            If CBool(Row.Cells(1).Value) Then
                AddUsers(Pins, ModuleTable(Row.Index)(2), ModuleTable(Row.Index)(0))
                AddUsers(Resources, ModuleTable(Row.Index)(3), ModuleTable(Row.Index)(0))
            End If
        Next
        FillStatus(grdPinStatus, Pins)
        FillStatus(grdResStatus, Resources)
    End Sub

    Private Shared Sub AddUsers(ByVal Table As SortedDictionary(Of String, List(Of String)), ByVal Names As String, ByVal ModuleName As String)
        For Each Name As String In Names.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If Not Table.ContainsKey(Name) Then Table(Name) = New List(Of String)
            Table(Name).Add(ModuleName)
        Next
    End Sub

    Private Shared Sub FillStatus(ByVal Grid As DataGridView, ByVal Table As SortedDictionary(Of String, List(Of String)))
        Grid.Rows.Clear()
        For Each Entry As KeyValuePair(Of String, List(Of String)) In Table
            Dim Index As Integer = Grid.Rows.Add(Entry.Key, String.Join(", ", Entry.Value))
            If Entry.Value.Count > 1 Then Grid.Rows(Index).DefaultCellStyle.BackColor = Color.LightCoral
        Next
    End Sub
End Class
