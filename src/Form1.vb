Imports System.Net
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' Maps the first ";"-separated field of each Routers.txt line to the second field. Form1_Load
    ''' fills it, and Add rejects a repeated first field.
    ''' </summary>
    Dim Routers As Dictionary(Of String, String) = New Dictionary(Of String, String)

    ''' <summary>
    ''' Folder of the running executable, where Form1_Load and the edit button both look for
    ''' Routers.txt.
    ''' </summary>
    Dim appPath As String = Application.StartupPath()

    ''' <summary>
    ''' Execute a command as Administrator
    ''' </summary>
    ''' <param name="CommandString"></param>
    ''' <returns></returns>
    Public Function ExecuteAsAdmin(CommandString) As String
        ' Collects every line cmd writes to standard output, each followed by vbCrLf, through the
        ' handler below. This text is what the function returns.
        Dim Result As String = String.Empty
        ' Each entry is written to cmd's standard input as a separate line.
        Dim IncomingLines = New List(Of String)
        IncomingLines.Add(CommandString)

        Using oProcess As New Process()
            AddHandler oProcess.OutputDataReceived, Sub(sendingProcess As Object, outLine As DataReceivedEventArgs)
                                                        'Collect the command output.
                                                        Result += outLine.Data & vbCrLf
                                                    End Sub
            ' Input and output are redirected so commands can be fed in and results captured with
            ' no visible console window.
            With oProcess.StartInfo
                .FileName = "cmd"

                .UseShellExecute = False
                .Verb = "runas"

                .CreateNoWindow = True
                .RedirectStandardInput = True
                .RedirectStandardOutput = True

            End With

            oProcess.Start()
            ' Starts the asynchronous reads that raise OutputDataReceived, so it has to come after
            ' Start.
            oProcess.BeginOutputReadLine()

            ' Closing standard input ends cmd's input, which lets it exit so the HasExited loop
            ' can finish.
            Using oStreamWriter = oProcess.StandardInput
                oStreamWriter.AutoFlush = True

                For Each IncomingLine In IncomingLines
                    oStreamWriter.WriteLine(IncomingLine)
                Next

            End Using

            Do
                ' Window messages keep being processed while the command runs.
                Application.DoEvents()
            Loop Until oProcess.HasExited
            ' Waits for the output still being read after cmd has exited.
            oProcess.WaitForExit()

        End Using

        Return Result

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' With no space, InStr would return 0 and Mid would give an empty address.
        If Not ComboBox1.Text.Contains(" ") Then
            ComboBox1.Text = ComboBox1.Text & " "
        End If
        Dim RouterIP = Mid(ComboBox1.Text, 1, InStr(ComboBox1.Text, " "))

        Dim parsedAddress As IPAddress = Nothing
        ' Both the gateway from ComboBox1 and the destination in ComboBox2 must parse as
        ' addresses. parsedAddress only receives the parse result and is not used afterwards.
        If Not IPAddress.TryParse(Trim(RouterIP), parsedAddress) OrElse Not IPAddress.TryParse(Trim(ComboBox2.Text), parsedAddress) Then
            MsgBox("Please enter valid IP addresses")
            Exit Sub
        End If

        txtResults.Text = ExecuteAsAdmin("route add " & ComboBox2.Text & " mask 255.255.255.0 " & RouterIP + vbCrLf)
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim MyFileVersionInfo = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly().Location)
            lblVersion.Text = "Current File Version " & MyFileVersionInfo.FileVersion
            Using openFile = New StreamReader(System.IO.Path.Combine(appPath, "Routers.txt"))
                While openFile.EndOfStream = False
                    Try
                        Dim parts = openFile.ReadLine.Split(New String() {";"}, StringSplitOptions.None)
                        ' Lines without a ";" or with a repeated first field throw here and are
                        ' skipped before reaching the list.
                        Routers.Add(parts(0), parts(1))
                        ComboBox1.Items.Add(parts(0) & " " & parts(1))
                    Catch ex As Exception
                    End Try
                End While
            End Using

        Catch ex As Exception
            ' A missing or unreadable file ends up here and leaves the list empty. The version
            ' label has already been set before the file is opened.
            MsgBox("Problem with the Routers.txt file" & vbCrLf & ex.Message)

        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim parsedAddress As IPAddress = Nothing
        If Not IPAddress.TryParse(Trim(ComboBox2.Text), parsedAddress) Then
            MsgBox("Please enter a valid IP address")
            Exit Sub
        End If
        ' Deletes the route whose destination is the address in ComboBox2.
        txtResults.Text = ExecuteAsAdmin("route delete " & ComboBox2.Text & vbCrLf)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        MsgBox("Wait up to 30 Seconds for Results")
        ' The target comes from the TestAddress application setting, and the text box updates only
        ' after ping has exited.
        txtResults.Text = ExecuteAsAdmin("ping " & My.Settings.TestAddress & vbCrLf)
    End Sub

    Private Sub btnEditRouterList_Click(sender As Object, e As EventArgs) Handles btnEditRouterList.Click
        Dim LocationOfRouterFile = Application.StartupPath()
        LocationOfRouterFile = System.IO.Path.Combine(LocationOfRouterFile, "Routers.txt")
        ' Opens the file in Notepad without waiting for it to close.
        Process.Start("notepad.exe", LocationOfRouterFile)
        ' Routers.txt is read only at Form1_Load.
        MsgBox("You must restart this program to load ")
    End Sub
End Class
