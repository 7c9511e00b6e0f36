' One class, so xunit runs these tests one at a time; each test that assigns a value the defaults
' test reads puts the default back before it ends.
Public Class GlobalSettingsTests

    <Fact>
    Public Sub DefaultsHoldBeforeAnyAssignment()
        ' The remaining tests restore only the values read here (the maintenance flag and the job
        ' ID), so this passes whatever order xunit picks.
        Assert.Equal("8573", GlobalSettings.BuildNo)
        Assert.Equal("8573", GlobalSettings.APIBuildNo)
        Assert.Equal(0, GlobalSettings.EncryptionKey.Length)
        Assert.Equal("False", GlobalSettings.FIPSMode)
        ' OkayToProccess is the one flag here expected True by default; every in-progress flag
        ' starts False.
        Assert.True(GlobalSettings.OkayToProccess)
        Assert.False(GlobalSettings.AgentPollInProgress)
        Assert.False(GlobalSettings.DiscoveryInProgress)
        Assert.False(GlobalSettings.AccountHeartbeatInProgress)
        Assert.False(GlobalSettings.HostHeartbeatInProgress)
        Assert.False(GlobalSettings.PasswordResetInProgress)
        Assert.False(GlobalSettings.TableRefreshInProgress)
        Assert.False(GlobalSettings.InMaintenanceWindow)
        Assert.Equal(0, DiscoveryJobTracking.DiscoveryJobID)
    End Sub

    <Fact>
    Public Sub SettingAssignedOnOneThreadIsReadOnAnother()
        ' Wait blocks until the pool thread has made the assignment, so the read that follows sees
        ' the new value.
        System.Threading.Tasks.Task.Run(Sub() GlobalSettings.SiteID = "site-7").Wait()
        Assert.Equal("site-7", GlobalSettings.SiteID)
    End Sub

    <Fact>
    Public Sub RunStateFlagIsSetAndClearedForAllCallers()
        GlobalSettings.InMaintenanceWindow = True
        ' Result blocks until a pool thread has read the flag, showing the set value is visible
        ' off the assigning thread.
        Assert.True(System.Threading.Tasks.Task.Run(Function() GlobalSettings.InMaintenanceWindow).Result)
        ' Put back to False because the defaults test asserts it.
        GlobalSettings.InMaintenanceWindow = False
        Assert.False(GlobalSettings.InMaintenanceWindow)
    End Sub

    <Fact>
    Public Sub DiscoveryJobRecordIsSharedByCallers()
        Try
            DiscoveryJobTracking.DiscoveryJobID = 42
            DiscoveryJobTracking.JobType = "Windows"
            DiscoveryJobTracking.ElapsedTime = "00:01:30"
            Assert.Equal(42, DiscoveryJobTracking.DiscoveryJobID)
            Assert.Equal("Windows", DiscoveryJobTracking.JobType)
            Assert.Equal("00:01:30", DiscoveryJobTracking.ElapsedTime)
        Finally
            DiscoveryJobTracking.DiscoveryJobID = 0
        End Try
    End Sub

End Class
