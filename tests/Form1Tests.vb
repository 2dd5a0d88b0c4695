Imports ENE_MINI_ROUTE_Setter2

' Drives Form1 through its own controls, with stubs/ first on PATH as the README runs it.
Public Class Form1Tests
    Implements IDisposable

    ' Inside the test host Form1 reads Routers.txt from the host's StartupPath.
    Private ReadOnly RouterFile As String = Path.Combine(Application.StartupPath, "Routers.txt")
    Private ReadOnly RouteTable As String = Path.GetTempFileName()
    Private ReadOnly Form As New Form1()

    Public Sub New()
        File.WriteAllText(RouteTable, "")
        Environment.SetEnvironmentVariable("ROUTE_TABLE", RouteTable)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        File.Delete(RouterFile)
        File.Delete(RouteTable)
    End Sub

    ' Shows Form1 and clicks the named button, closing the message box that either opens; returns its text.
    Private Function Run(routers As String, Optional button As String = Nothing) As String
        If routers Is Nothing Then File.Delete(RouterFile) Else File.WriteAllText(RouterFile, routers)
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
        Form.Show()
        If button IsNot Nothing Then CType(Form.Controls(button), Button).PerformClick()
        closer.Dispose()
        Return message
    End Function

    Private Function Routers() As String
        Return File.ReadAllText(RouteTable)
    End Function

    <Fact>
    Public Sub StartListsTheGoodRoutersAndTheVersion()
        Assert.Null(Run("198.51.100.1;Router B" & vbCrLf & "no separator" & vbCrLf & "192.0.2.1;Router A" & vbCrLf & "192.0.2.1;Repeated" & vbCrLf))
        Assert.Equal({"192.0.2.1 Router A", "198.51.100.1 Router B"}, CType(Form.Controls("ComboBox1"), ComboBox).Items.Cast(Of String)())
        Dim version = FileVersionInfo.GetVersionInfo(GetType(Form1).Assembly.Location).FileVersion
        Assert.Equal("Current File Version " & version, Form.Controls("lblVersion").Text)
    End Sub

    <Fact>
    Public Sub StartWithoutRouterListWarnsAndListsNothing()
        Assert.StartsWith("Problem with the Routers.txt file", Run(Nothing))
        Assert.Equal(0, CType(Form.Controls("ComboBox1"), ComboBox).Items.Count)
    End Sub
End Class
