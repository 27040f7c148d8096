Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a part's forms on an STA thread of their own (so each test gets fresh default instances),
''' with the machine prepared as stubs/start.sh prepares it, and answers the dialogs the program
''' opens: message boxes are recorded and closed, other forms go to the test's handler.
''' </summary>
Public Module Driver
    Public ReadOnly sRepo As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    Public ReadOnly sRoot As String = Path.Combine(sRepo, "run")
    Public ReadOnly sDocs As String = Path.Combine(sRoot, "User/My Documents")
    Public colMessages As New List(Of String)
    Private oHandler As Action(Of Form)
    Private bPrepared As Boolean

    <DllImport("__Internal", EntryPoint:="mono_runtime_set_main_args")>
    Private Function SetMainArgs(ByVal iCount As Integer, ByVal sArgs As String()) As Integer
    End Function

    ''' <summary>
    ''' The command line the 20-20 program hands the report.
    ''' </summary>
    Public Sub SetCommandLine(ByVal sLine As String)
        SetMainArgs(2, New String() {"ZalriVik.exe", sLine})
    End Sub

    Public Sub Prepare()
        If bPrepared Then Return
        Dim oStart As New ProcessStartInfo("bash", """" & sRepo & "/stubs/prepare.sh"" """ & sRoot & """ """ & AppDomain.CurrentDomain.BaseDirectory & """") With {.UseShellExecute = False}
        Dim oProcess As Process = Process.Start(oStart)
        oProcess.WaitForExit()
        If oProcess.ExitCode <> 0 Then Throw New Exception("prepare.sh failed")
        Environment.SetEnvironmentVariable("ProgramFiles", sRoot & "/ProgramFiles")
        Environment.SetEnvironmentVariable("ProgramData", sRoot & "/ProgramData")
        Environment.SetEnvironmentVariable("USERPROFILE", sRoot & "/User")
        bPrepared = True
    End Sub

    ''' <summary>
    ''' Runs oTest on a new STA thread for the design file sDesign, answering dialogs with
    ''' oDialogs; every form left open is disposed at the end.
    ''' </summary>
    Public Sub Run(ByVal oTest As Action, Optional ByVal oDialogs As Action(Of Form) = Nothing, Optional ByVal sDesign As String = "stubs/sample/Kitchen1.xml")
        Dim oError As Exception = Nothing
        Dim oThread As Thread

        Prepare()
        Environment.SetEnvironmentVariable("ACTIVE_DESIGN", Path.Combine(sRepo, sDesign))
        colMessages = New List(Of String)
        oHandler = oDialogs
        oThread = New Thread(Sub()
                                 Dim oTimer As New Windows.Forms.Timer With {.Interval = 50}
                                 AddHandler oTimer.Tick, AddressOf Answer
                                 oTimer.Start()
                                 Try
                                     oTest()
                                 Catch ex As Exception
                                     oError = ex
                                 End Try
                                 oTimer.Dispose()
                                 For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     oForm.Dispose()
                                 Next
                             End Sub)
        oThread.SetApartmentState(ApartmentState.STA)
        oThread.IsBackground = True
        oThread.Start()
        If Not oThread.Join(120000) Then Throw New TimeoutException("The program did not come back within two minutes.")
        If oError IsNot Nothing Then Throw New Exception(oError.Message, oError)
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not oForm.Visible Then Continue For
            If oForm.GetType.Name = "MessageBoxForm" Then
                colMessages.Add(CStr(oForm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oForm)))
                oForm.Close()
            ElseIf oHandler IsNot Nothing Then
                oHandler(oForm)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lets the form's message loop run for iMilliseconds.
    ''' </summary>
    Public Sub Pump(ByVal iMilliseconds As Integer)
        Dim dEnd As Date = Now.AddMilliseconds(iMilliseconds)
        Do While Now < dEnd
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Raises a control's event as a user's action would (OnLeave, OnKeyDown, OnCellClick ...).
    ''' </summary>
    Public Sub Raise(ByVal oControl As Control, ByVal sMethod As String, ByVal oArgs As EventArgs)
        oControl.GetType.GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {oArgs.GetType}, Nothing).Invoke(oControl, New Object() {oArgs})
    End Sub

    Public Sub ClickCell(ByVal oGrid As DataGridView, ByVal sColumn As String, ByVal iRow As Integer)
        Raise(oGrid, "OnCellClick", New DataGridViewCellEventArgs(oGrid.Columns(sColumn).Index, iRow))
    End Sub

    ''' <summary>
    ''' Types sFile into an open file dialog and presses its Save button.
    ''' </summary>
    Public Function SaveAs(ByVal oForm As Form, ByVal sFile As String) As Boolean
        Dim oDialog As Object
        If oForm.GetType.Name <> "DialogForm" Then Return False
        oDialog = oForm.GetType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oForm)
        GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oDialog).Text = sFile
        GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oDialog).PerformClick()
        Return True
    End Function

    Public Function Cells(ByVal oGrid As DataGridView, ByVal sColumn As String) As String()
        Return oGrid.Rows.Cast(Of DataGridViewRow).Select(Function(oRow) CStr(oRow.Cells(sColumn).Value)).ToArray
    End Function

    ''' <summary>
    ''' Messages the local SMTP server has kept, oldest first.
    ''' </summary>
    Public Function Mails() As String()
        Prepare()
        Return Directory.GetFiles(Path.Combine(sRoot, "mail/new")).OrderBy(Function(sFile) File.GetLastWriteTime(sFile)).Select(Function(sFile) File.ReadAllText(sFile)).ToArray
    End Function

    Public Sub SetExcel(ByVal bInstalled As Boolean)
        If bInstalled Then
            Microsoft.Win32.Registry.SetValue("HKEY_CLASSES_ROOT\Excel.Application\CurVer", "", "Excel.Application.16")
        Else
            Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("Excel.Application", False)
        End If
    End Sub
End Module
