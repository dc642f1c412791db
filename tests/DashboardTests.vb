Imports System.Reflection

''' <summary>
''' Drives the Dashboard's menus as a user would. One test opens About through OpenFromMenu and
''' checks its title and its version text, which is built from the program assembly's company and
''' informational version. The other clicks Exit and checks that the Dashboard is disposed.
''' </summary>
Public Class DashboardTests

    <Fact>
    Public Sub AboutOpensInsideTheDashboard()
        Dim about As About = OpenFromMenu(Of About)(Function(d) d.AboutToolStripMenuItem)
        Assert.Equal("Abstract Plus Maintenance Tool", about.Label1.Text)
        Dim program As Assembly = GetType(About).Assembly
        Assert.Equal(program.GetCustomAttribute(Of AssemblyCompanyAttribute)().Company & vbCrLf & vbCrLf & "Version " & program.GetCustomAttribute(Of AssemblyInformationalVersionAttribute)().InformationalVersion, about.lblVersion.Text)
    End Sub

    <Fact>
    Public Sub ExitClosesTheDashboard()
        Dim dashboard As New Dashboard
        dashboard.Show()
        dashboard.ExitToolStripMenuItem.PerformClick()
        Assert.True(dashboard.IsDisposed)
    End Sub
End Class
