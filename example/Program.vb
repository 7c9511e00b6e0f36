' Prints the defaults, assigns the arguments as the agent's settings and reads them back.
Module Program

    Sub Main(args As String())
        ' With fewer than three arguments, only the usage line is printed and Main returns before
        ' any setting is read or assigned; arguments after the third are ignored.
        If args.Length < 3 Then
            Console.WriteLine("usage: example <siteID> <agentPollFrequency> <discoveryJobType>")
            Return
        End If
        ' These values are read before any assignment, so they show what the settings hold at
        ' start; only the key's length is printed, never the key itself.
        Console.WriteLine($"BuildNo {GlobalSettings.BuildNo}, APIBuildNo {GlobalSettings.APIBuildNo}, EncryptionKey length {GlobalSettings.EncryptionKey.Length}, FIPSMode {GlobalSettings.FIPSMode}")
        GlobalSettings.SiteID = args(0)
        GlobalSettings.AgentPollFrequency = args(1)
        DiscoveryJobTracking.JobType = args(2)
        ' Main sets this flag and never clears it.
        GlobalSettings.DiscoveryInProgress = True
        Console.WriteLine($"SiteID {GlobalSettings.SiteID}, AgentPollFrequency {GlobalSettings.AgentPollFrequency}, JobType {DiscoveryJobTracking.JobType}, DiscoveryInProgress {GlobalSettings.DiscoveryInProgress}")
    End Sub

End Module
