<Assembly: Apartment(Threading.ApartmentState.STA)>
<Assembly: NonParallelizable>

''' <summary>Points the catalogue setting at the stand-in pictures before any test runs.</summary>
<SetUpFixture>
Public Class AssemblySetup
    <OneTimeSetUp>
    Public Sub PointAtStandIns()
        Global.WindowsApplication1.My.MySettings.Default.Item("CatalogueFolder") = Environment.GetEnvironmentVariable("CATALOGUE_FOLDER")
        Assert.IsNotNull(Environment.GetEnvironmentVariable("WINDRIVE_ROOT"), "run through test.sh")
    End Sub
End Class
