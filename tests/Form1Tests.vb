' Drives Form1 through its own controls, with stubs/ first on PATH as the README runs it.
Public Class Form1Tests
    Implements IDisposable

    ' Inside the test host Form1 reads Routers.txt from the host's StartupPath.
    Private ReadOnly RouterFile As String = Path.Combine(Application.StartupPath, "Routers.txt")
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly RouteTable As String = Path.Combine(Folder, "route-table.txt")
    Private ReadOnly Form As New Form1()

    Public Sub New()
        File.WriteAllText(RouteTable, "")
        Environment.SetEnvironmentVariable("ROUTE_TABLE", RouteTable)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        File.Delete(RouterFile)
        Directory.Delete(Folder, True)
    End Sub

    ' Shows Form1 over the given router list (none when Nothing); returns the text of the message box it opens.
    Private Function Show(routers As String) As String
        If routers Is Nothing Then File.Delete(RouterFile) Else File.WriteAllText(RouterFile, routers)
        Return Answer(AddressOf Form.Show)
    End Function

    Private Function Click(button As String) As String
        Return Answer(AddressOf CType(Form.Controls(button), Button).PerformClick)
    End Function

    ' Runs the action, closing the message box that it opens; returns that box's text.
    Private Function Answer(action As Action) As String
        Dim message As String = Nothing
        Dim closer As New Timer() With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms
                                        If box.GetType().Name = "MessageBoxForm" Then
                                            message = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                                            box.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        action()
        closer.Dispose()
        Return message
    End Function

    Private Function Routers() As String
        Return File.ReadAllText(RouteTable)
    End Function

    <Fact>
    Public Sub StartListsTheGoodRoutersAndTheVersion()
        Assert.Null(Show("198.51.100.1;Router B" & vbCrLf & "no separator" & vbCrLf & "192.0.2.1;Router A" & vbCrLf & "192.0.2.1;Repeated" & vbCrLf))
        Assert.Equal({"192.0.2.1 Router A", "198.51.100.1 Router B"}, CType(Form.Controls("ComboBox1"), ComboBox).Items.Cast(Of String)())
        Dim version = FileVersionInfo.GetVersionInfo(GetType(Form1).Assembly.Location).FileVersion
        Assert.Equal("Current File Version " & version, Form.Controls("lblVersion").Text)
    End Sub

    <Fact>
    Public Sub StartWithoutRouterListWarnsAndListsNothing()
        Assert.StartsWith("Problem with the Routers.txt file", Show(Nothing))
        Assert.Equal(0, CType(Form.Controls("ComboBox1"), ComboBox).Items.Count)
    End Sub

    <Fact>
    Public Sub SetRemoteRouteAddsTheRouteThroughTheChosenRouter()
        Show("192.0.2.1;Router A" & vbCrLf)
        CType(Form.Controls("ComboBox1"), ComboBox).SelectedIndex = 0
        Assert.Null(Click("Button1"))
        Assert.Equal("10.110.210.0 255.255.255.0 192.0.2.1" & vbLf, Routers())
        Assert.Contains(" OK!", Form.Controls("txtResults").Text)
    End Sub

    <Fact>
    Public Sub SetAndDeleteRouteRefuseABadNetworkAndRunNothing()
        File.WriteAllText(RouteTable, "10.110.210.256 255.255.255.0 192.0.2.1" & vbLf)
        Show("192.0.2.1;Router A" & vbCrLf)
        CType(Form.Controls("ComboBox1"), ComboBox).SelectedIndex = 0
        Form.Controls("ComboBox2").Text = "10.110.210.256"
        Assert.Equal("Please enter valid IP addresses", Click("Button1"))
        Assert.Equal("Please enter a valid IP address", Click("Button2"))
        Assert.Equal("", Form.Controls("txtResults").Text)
        Assert.Equal("10.110.210.256 255.255.255.0 192.0.2.1" & vbLf, Routers())
    End Sub

    <Fact>
    Public Sub DeleteRouteRemovesTheRoute()
        File.WriteAllText(RouteTable, "10.110.210.0 255.255.255.0 192.0.2.1" & vbLf)
        Show("")
        Assert.Null(Click("Button2"))
        Assert.Equal("", Routers())
        Assert.Contains(" OK!", Form.Controls("txtResults").Text)
    End Sub

    <Fact>
    Public Sub TestRoutePingsTheTestAddress()
        ' The test host does not read the exe's config file, so the setting is pointed at this machine here.
        Dim settings = GetType(Form1).Assembly.GetType("ENE_MINI_ROUTE_Setter2.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings("TestAddress") = "127.0.0.1"
        Show("")
        Assert.Equal("Wait up to 30 Seconds for Results", Click("Button3"))
        Assert.Equal(4, Text.RegularExpressions.Regex.Matches(Form.Controls("txtResults").Text, "from 127\.0\.0\.1").Count)
        Assert.Contains("4 received", Form.Controls("txtResults").Text)
    End Sub

    <Fact>
    Public Sub ExecuteAsAdminReturnsAllThatTheCommandsPrinted()
        ' A shell of the test's own, first on PATH as cmd, runs seq, which prints its lines all at once just before the exit.
        File.WriteAllText(Path.Combine(Folder, "cmd"), "#!/bin/sh" & vbLf & "tr -d '\r' | sh" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(Folder, "cmd") & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Assert.Contains(vbCrLf & "5000" & vbCrLf, Form.ExecuteAsAdmin("seq 5000" & vbCrLf))
    End Sub

    <Fact>
    Public Sub EditRouterListOpensTheListInTheEditor()
        ' An editor of the test's own, first on PATH, takes the place of xedit and records what it was given.
        Dim opened = Path.Combine(Folder, "opened.txt")
        File.WriteAllText(Path.Combine(Folder, "xedit"), "#!/bin/sh" & vbLf & "echo ""$@"" > """ & opened & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(Folder, "xedit") & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Show("")
        Assert.StartsWith("You must restart this program", Click("btnEditRouterList"))
        For wait = 1 To 50
            If File.Exists(opened) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(RouterFile & vbLf, File.ReadAllText(opened))
    End Sub
End Class
