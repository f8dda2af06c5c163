Imports System.Net
Imports LicensingServiceStandIn

' Starts the licensing-service stand-in on a free loopback port and sends every web request through it as a proxy.
Public Class StandInFixture
    Implements IDisposable

    ''' <summary>
    ''' Port 0 leaves the choice of a free port to the system, and the port chosen is read back
    ''' through Port.
    ''' </summary>
    Public ReadOnly StandIn As New StandIn(0)
    ''' <summary>
    ''' This field is initialised before the constructor body replaces the proxy, so it holds the
    ''' previous default for Dispose to restore.
    ''' </summary>
    Private ReadOnly savedProxy As IWebProxy = WebRequest.DefaultWebProxy

    Public Sub New()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", StandIn.Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = savedProxy
        StandIn.Stop()
    End Sub

End Class

''' <summary>
''' IClassFixture gives every test in this class one shared StandInFixture, so a single listener
''' serves them all and Answered keeps counting across tests.
''' </summary>
Public Class ServiceTests
    Implements IClassFixture(Of StandInFixture)

    Private ReadOnly standIn As StandIn

    Public Sub New(fixture As StandInFixture)
        standIn = fixture.StandIn
    End Sub

    ' The program's start asks for this machine's licence; a second hardware id is refused too.
    <Fact>
    Public Sub LicenceAskedOfTheServiceComesBackEmpty()
        For Each hardwareId In {Utils.GetMacAddr(), "F8B156A0C3D9"}
            ' Answered is read before each lookup: exactly one request must reach StandIn per
            ' call, and the licence must come back with no rows.
            Dim answered = standIn.Answered
            Dim pl = Utils.GetHostPatronLicenseByHWId(hardwareId)
            Assert.Equal(answered + 1, standIn.Answered)
            Assert.Equal(0, pl.RowCount)
        Next
    End Sub

    <Fact>
    Public Async Function CatalogueOperationReturnsNothing() As Task
        Dim client As New ServiceReference.Service1
        Assert.Null(client.LoadCategorys())

        Dim completed As New TaskCompletionSource(Of ServiceReference.LoadCategorysCompletedEventArgs)
        AddHandler client.LoadCategorysCompleted, Sub(sender, e) completed.SetResult(e)
        client.LoadCategorysAsync()
        ' WhenAny returns the completion task only if the event fires within 20 seconds; otherwise
        ' the delay wins and Assert.Same fails instead of the test hanging.
        Assert.Same(completed.Task, Await Task.WhenAny(completed.Task, Task.Delay(20000)))
        Assert.Null(completed.Task.Result.Error)
        Assert.Null(completed.Task.Result.Result)
    End Function

End Class
