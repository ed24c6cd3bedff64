Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class Form1Tests
    Private Shared ReadOnly Tomorrow As String = DateTime.Now.AddDays(1).ToString("yyyyMMdd") & "-da.csv"

    ' Shows Form1 as the program does and pumps messages until the worker has set the file name.
    Private Shared Function ShowForm() As Form1
        Dim form As New Form1()
        form.Show()
        Dim limit As DateTime = DateTime.Now.AddSeconds(10)
        While form.Controls("TextBox2").Text = "" AndAlso DateTime.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return form
    End Function

    ' The form's private worker thread.
    Private Shared Function WorkerOf(ByVal form As Form1) As Threading.Thread
        Return CType(GetType(Form1).GetField("clearthread", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(form), Threading.Thread)
    End Function

    <Fact>
    Public Sub StartShowsFolderAndTomorrowsFile()
        Dim form As Form1 = ShowForm()
        Try
            Assert.Equal(Application.StartupPath, form.Controls("TextBox1").Text)
            Assert.Equal(Tomorrow, form.Controls("TextBox2").Text)
        Finally
            CType(form.Controls("btnCancel"), Button).PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub CancelStopsThreadAndClosesWindow()
        Dim form As Form1 = ShowForm()
        Dim worker As Threading.Thread = WorkerOf(form)
        Assert.True(worker.IsAlive)
        ' The window is busy past the worker's next pass, so its update waits on the window
        ' when Cancel is pressed.
        Threading.Thread.Sleep(1000)
        CType(form.Controls("btnCancel"), Button).PerformClick()
        Assert.Equal(Threading.ThreadState.Stopped, worker.ThreadState)
        Assert.True(form.IsDisposed)
    End Sub

    ' The title bar's close button skips Cancel; the worker must not keep the program running.
    <Fact>
    Public Sub CloseButtonLeavesNoForegroundWorker()
        Dim form As Form1 = ShowForm()
        Dim worker As Threading.Thread = WorkerOf(form)
        form.Close()
        Assert.True(form.IsDisposed)
        Assert.True(worker.IsBackground)
    End Sub

    ' Runs the built program from a folder of its own, since it watches the folder it runs from.
    <Fact>
    Public Sub NewWriteTimeDeletesOnlyUndersizedCsv()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        File.Copy(GetType(Form1).Assembly.Location, Path.Combine(folder, "CleanEDCFile.exe"))
        Dim marker As String = Path.Combine(folder, "dayahead.txt")
        Dim csv As String = Path.Combine(folder, Tomorrow)
        File.WriteAllText(marker, "")
        File.WriteAllBytes(csv, New Byte(999998) {})
        Dim info As New ProcessStartInfo("mono", "CleanEDCFile.exe")
        info.WorkingDirectory = folder
        info.UseShellExecute = False
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim program As Process = Process.Start(info)
        Try
            ' The first pass clears an undersized CSV, which shows the watcher is running.
            Assert.True(WaitGone(csv))
            ' A new write time while the CSV is missing is harmless.
            File.SetLastWriteTime(marker, DateTime.Now.AddMinutes(1))
            Threading.Thread.Sleep(1500)
            File.WriteAllBytes(csv, New Byte(999999) {})
            File.SetLastWriteTime(marker, DateTime.Now.AddMinutes(2))
            Threading.Thread.Sleep(1500)
            Assert.Equal(1000000L, New FileInfo(csv).Length)
            File.WriteAllBytes(csv, New Byte(999998) {})
            File.SetLastWriteTime(marker, DateTime.Now.AddMinutes(3))
            Assert.True(WaitGone(csv))
        Finally
            program.Kill()
            program.WaitForExit()
            Directory.Delete(folder, True)
        End Try
    End Sub

    Private Shared Function WaitGone(ByVal file As String) As Boolean
        Dim limit As DateTime = DateTime.Now.AddSeconds(30)
        While IO.File.Exists(file) AndAlso DateTime.Now < limit
            Threading.Thread.Sleep(100)
        End While
        Return Not IO.File.Exists(file)
    End Function
End Class
