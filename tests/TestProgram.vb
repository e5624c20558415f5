Imports System.Windows.Forms
Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

''' <summary>
''' The program as the tests start it: a fresh program folder (no dat\, no settings of this PC, nothing
''' registered) and the evr free start that a first user goes through.
''' </summary>
Public Module TestProgram
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub Fresh()
        For Each q In {"dat", "bak", "img", "pdf", "tmp", "skl"}
            If Directory.Exists(Path.Combine(Folder, q)) Then Directory.Delete(Path.Combine(Folder, q), True)
        Next
        For Each q In Directory.GetFiles(Folder, "*.lcl")       ' this PC's settings (sort order, quick-find item...)
            File.Delete(q)
        Next
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\VB and VBA Program Settings\kob6", False)
        AppSettings.FlowState = ""
        AppModule.ResetSearchState()        ' no condition filter, as at the program's start (AppSettings.Main)
        NewWindows()
    End Sub

    ''' <summary>FormLauncher's four windows anew, as a new start of the program has them.</summary>
    Public Sub NewWindows()
        Ui.Run(Sub()
                   FormLauncher.MainWindow = New MainForm
                   FormLauncher.EntryWindow = New PersonInfoForm
                   FormLauncher.HistoryWindow = New DataEntryForm
                   FormLauncher.ListWindow = New ItemLookupForm
               End Sub)
    End Sub

    ''' <summary>A second start on the same data: new windows, the first-step form's free button, the steps.</summary>
    Public Sub Restart(ParamArray steps() As Ui.Stp)
        NewWindows()
        StartEvr(False, {Ui.On(Of FirstStepEditForm)(Sub(f) f.BtnHyp1.PerformClick())}.Concat(steps).ToArray())
    End Sub

    ''' <summary>Starts evr with the free edition, runs the steps in the main window, then quits.</summary>
    Public Sub StartEvr(bFirst As Boolean, ParamArray steps() As Ui.Stp)
        Dim oAll As New List(Of Ui.Stp)
        If bFirst Then
            oAll.Add(Ui.On(Of FirstStepEditForm)(Sub(f) f.BtnHyp1.PerformClick()))
            oAll.Add(Ui.Answer(1))
        End If
        oAll.AddRange(steps)
        oAll.Add(Ui.On(Of MainForm)(Sub(f) f.Close()))
        Ui.Drive(Sub()
                     AppModule.Account.Kind = "evr"
                     AppSettings.MainEvr()
                 End Sub, oAll.ToArray())
    End Sub

    ''' <summary>Starts sky, runs the steps (first-step form included), then closes the main window.</summary>
    Public Sub StartSky(ParamArray steps() As Ui.Stp)
        TestProgram.NewWindows()
        Dim oAll As New List(Of Ui.Stp)(steps)
        oAll.Add(Ui.On(Of MainForm)(Sub(f) f.Close()))
        Ui.Drive(Sub()
                     AppModule.Account.Kind = "sky"
                     AppSettings.MainSky()
                 End Sub, oAll.ToArray())
    End Sub

    ' What the program asked the desktop's opener (stubs/xdg-open) to open; the opener runs apart from
    ' the program, so this waits up to 5 s for the request that qWant names.
    Public Function Opened(qWant As String) As String
        Dim q = Environment.GetEnvironmentVariable("XDG_OPEN_LOG"), qLog = ""
        For n = 1 To 50
            qLog = If(File.Exists(q), File.ReadAllText(q), "")
            If qLog.Contains(qWant) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return qLog
    End Function

    Public Function Dat(q As String) As String
        Return Path.Combine(Folder, "dat", q)
    End Function

    ' Types q into a cell (1-based) of the grid as a user does: editor on, text, editor off.
    Public Sub Type(o As FarPoint.Win.Spread.FpSpread, nCol As Integer, nRow As Integer, q As String)
        o.ActiveSheet.SetActiveCell(nRow - 1, nCol - 1)
        o.EditMode = True
        o.EditingControl.Text = q
        o.StopCellEditing()
    End Sub

    ''' <summary>Presses the grid's button cell (0-based) with the space key, as a user would.</summary>
    Public Sub Press(oGrid As FarPoint.Win.Spread.FpSpread, nRow As Integer, nCol As Integer)
        oGrid.ActiveSheet.SetActiveCell(nRow, nCol)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(oGrid, {New KeyEventArgs(Keys.Space)})
    End Sub
End Module
