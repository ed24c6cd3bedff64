Imports System.Threading

Public Class Form1
    Public Delegate Sub labelCallBack()
    Dim tb2 As String = ""

    Dim clearthread As New System.Threading.Thread(AddressOf clearfile)
    Dim path As String = ""
    Dim cancelThread As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        path = Application.StartupPath
        TextBox1.Text = path
        clearthread.IsBackground = True
        clearthread.Start()
    End Sub

    Private Sub clearfile()
        Dim fileName As String
        Dim lastWriteTime As DateTime = DateTime.Now.AddDays(-1)
        Dim needFile As String
        Dim writeTime As DateTime
        Dim myFileInfo As System.IO.FileInfo
        Dim FileSize As Long

        needFile = "dayahead.txt"


        While Not cancelThread

            Dim myDate As DateTime = System.DateTime.Now.AddDays(1)
            fileName = myDate.Year.ToString + myDate.Month.ToString("00") + myDate.Day.ToString("00") + "-da.csv"
            tb2 = fileName
            setLabels()

            If System.IO.Directory.Exists(path) Then

                Try

                    writeTime = System.IO.File.GetLastWriteTime(path + "\" + needFile)
                    ' The CSV is checked only when the text file's write time differs from the
                    ' last one seen, and lastWriteTime is updated first, so a failed delete is not
                    ' retried until that time changes again.
                    If Not (DateTime.Compare(writeTime, lastWriteTime) = 0) Then
                        'if new then check if csv file exists and is under 1 MB and delete it
                        lastWriteTime = writeTime
                        Try
                            ' Length throws when tomorrow's CSV does not exist yet, and the empty
                            ' Catch turns that into a no-op.
                            myFileInfo = New System.IO.FileInfo(path + "\" + fileName)
                            FileSize = myFileInfo.Length
                            ' The limit is 1,000,000 bytes, not 1,048,576, so a CSV of 1,000,000
                            ' bytes or more is always kept.
                            If FileSize < 1000000 Then
                                System.IO.File.Delete(path + "\" + fileName)
                            End If
                        Catch
                        End Try
                    End If

                Catch ex As Exception
                End Try

                Thread.Sleep(500)

            End If

        End While

    End Sub

    Sub setLabels()
        If InvokeRequired Then
            Try
                Dim CallBack As New labelCallBack(AddressOf setLabels)
                Invoke(CallBack)
            Catch ex As Exception
            End Try
        Else
            TextBox2.Text = tb2
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        btnCancel.Enabled = False
        ' The worker reads this flag once per pass, so it stops only after finishing the current
        ' pass.
        cancelThread = True
        While (clearthread.ThreadState <> Threading.ThreadState.Stopped)
            Application.DoEvents()
            Thread.Sleep(100)
        End While
        Me.Close()
    End Sub
End Class
