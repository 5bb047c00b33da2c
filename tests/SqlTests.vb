Imports ISH.XMLStructure

''' <summary>The T-SQL that the plug-in writes, as the SQLite replacement runs it.</summary>
Public Class SqlTests

    <Fact>
    Public Sub TSqlRewritesGiveSqlServerResults()
        Dim ds As New ISHDataSource(NewDatabase(True, True, 100))
        ' Bracketed names and N'' literals are accepted, and the parenthesised select copies R1 as
        ' R1x, with + joining strings.
        ds.ExcecuteNonQuery("INSERT [QRR_RAUM] ([RKV_ID], [TUERSNR], [RAUMBUCHNUMMER]) VALUES (N'R1', N'T1 ', N'')")
        ds.ExcecuteNonQuery("insert into QRR_RAUM (RKV_ID,TUERSNR,RAUMBUCHNUMMER)" & vbNewLine & "(Select RKV_ID + 'x','','B7' from QRR_RAUM where RKV_ID='R1')")
        ' 'T1 ' keeps its trailing space in the output, and R1x, with no door number, gets its B7
        ' appended.
        Assert.Equal("R1,T1 ;R1x,B7", String.Join(";", ds.RunQuery("select RKV_ID + ',' + tuersnr + case when len(tuersnr)=0 then raumbuchnummer else '' end as b from qrr_raum order by 1").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        ' len ignores the trailing space, giving 2.
        Assert.Equal(2L, ds.GetValue("select len(tuersnr) from QRR_RAUM where RKV_ID='R1'"))
        ' 'R1' becomes '01', read as 1, and adding 42 gives 43.
        Assert.Equal(43L, ds.GetValue("select max(replace(RKV_ID,'R','0'))+42 from QRR_RAUM where RKV_ID='R1'"))
        Assert.Equal(1500L, ds.GetValue("select IsNull(Convert(int,'001500'),0)"))
        Assert.Equal(0L, ds.GetValue("select ISNULL(Convert(int,NULL),0)"))
        ' All four date spellings convert to the same day with the time dropped, while '00000000'
        ' converts to NULL.
        Assert.Equal(1L, ds.GetValue("select convert(date,'20190115',103) >= convert(date,'15.01.2019 10:30:00',103) and convert(date,'2019-01-15',103) <= convert(date,'16/01/2019',103)"))
        Assert.Null(ds.GetValue("select convert(date,'00000000',103)"))
    End Sub

End Class
