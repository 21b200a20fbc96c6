''' <summary>
''' Replication from the warehouse database stand-in (MAGAZYN) into the shop database, as the
''' application's start path and the job run it.
''' </summary>
<Collection("site")>
Public Class ReplicationTests

    ''' <summary>
    ''' Checks that a stock change in the MAGAZYN schema reaches the shop's MAG_ARTYKUL when the
    ''' restarted site serves its first request with the replication flag set. It also checks that
    ''' the start path recreates the scheduled jobs when they were dropped, and that SH_JobStop and
    ''' SH_JobStart switch both jobs. Stan reads article 1's stock from whichever table it is given.
    ''' </summary>
    Private Shared Function Stan(tabela As String) As Decimal
        Return CDec(Site.Sql("SELECT STAN FROM " & tabela & " WHERE ID_ARTYKULU=1"))
    End Function

    <Fact>
    Public Sub StartPathReplicatesWarehouseChangeIntoShop()
        Dim przed = Stan("MAGAZYN.ARTYKUL")
        Try
            Site.Sql("UPDATE MAGAZYN.ARTYKUL SET STAN=STAN+7 WHERE ID_ARTYKULU=1")
            ' The installer's updates set this flag; the start path then replicates once.
            Site.Sql("UPDATE WERSJA SET CZY_REPLIKACJA='TAK'")
            ' The restart followed by a first page request runs the start path, and the flag set
            ' just before makes it replicate.
            Site.Restartuj()
            Call New Site().Pobierz("/default.aspx")
            Assert.Equal(przed + 7, Stan("MAG_ARTYKUL"))
            ' Replication must clear the flag, either to NULL or to any value other than TAK.
            Assert.True(IsDBNull(Site.Sql("SELECT CZY_REPLIKACJA FROM WERSJA")) OrElse Site.Sql("SELECT CZY_REPLIKACJA FROM WERSJA") <> "TAK")
        Finally
            ' The Finally restores the warehouse stock and replicates once more, so the shop copy
            ' matches it again, as checked after the block.
            Site.Sql("UPDATE MAGAZYN.ARTYKUL SET STAN=@s WHERE ID_ARTYKULU=1", New SqlParameter("@s", przed))
            Site.Sql("UPDATE WERSJA SET CZY_REPLIKACJA='TAK'")
            Site.Restartuj()
            Call New Site().Pobierz("/default.aspx")
        End Try
        Assert.Equal(przed, Stan("MAG_ARTYKUL"))
    End Sub

    <Fact>
    Public Sub StartPathCreatesReplicationJobWhenThereIsNone()
        Site.Sql("DROP EVENT IF EXISTS REPLIKACJA; DROP EVENT IF EXISTS REPLIKACJA_PELNA")
        Site.Sql("UPDATE BAZA_MAG SET BAZA_MAG=NULL")
        Site.Restartuj()
        Call New Site().Pobierz("/default.aspx")
        ' After the events are dropped and BAZA_MAG is emptied, the start path must leave two
        ' enabled jobs and write the schema name back.
        Assert.Equal(2L, CLng(Site.Sql("SELECT COUNT(*) FROM P_ScheduledJobs WHERE STATUS='ENABLED'")))
        Assert.Equal("MAGAZYN", Site.Sql("SELECT BAZA_MAG FROM BAZA_MAG"))
    End Sub

    <Fact>
    Public Sub JobStopDisablesAndJobStartEnablesTheJob()
        Try
            Site.Sql("SH_JobStop")
            ' The procedures take no parameters here; the counts show both jobs switched, and the
            ' Finally re-enables them even when the check fails.
            Assert.Equal(2L, CLng(Site.Sql("SELECT COUNT(*) FROM P_ScheduledJobs WHERE STATUS='DISABLED'")))
        Finally
            Site.Sql("SH_JobStart")
        End Try
        Assert.Equal(2L, CLng(Site.Sql("SELECT COUNT(*) FROM P_ScheduledJobs WHERE STATUS='ENABLED'")))
    End Sub
End Class
