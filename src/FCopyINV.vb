' Copies one asset row in T_UM_INVENTAR_SAP as many times as the number box says. Each copy gets a
' new asset number and, when chkInventar is checked, a new inventory number. That number comes
' either from IVMMain or from a user-typed prefix plus the next free numeric suffix. Success
' closes the dialog with OK, and the close button cancels.
Imports ISH
Imports ISH.XMLStructure
Public Class FCopyINV
    Private m_ds As ISHDataSource
    Private m_Anlagennummer As String
    Public Sub New(ByVal ds As ISHDataSource, Anlagennummer As String)
        InitializeComponent()
        m_ds = ds
        m_Anlagennummer = Anlagennummer
        lbUeberschrift.Text = m_Anlagennummer
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a SQL string literal; Nothing is passed
    ''' through unchanged.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return Nothing
        Return value.Replace("'", "''")
    End Function

    Private Sub cmdCopy_Click(sender As Object, e As EventArgs) Handles cmdCopy.Click
        Try

            ' Each pass inserts one copy, and new numbers are fetched again on every pass.
            For i = 1 To CInt(Nud.Value)

                Dim NewAnlNr As String = IVMMain.GetNewAnlNr(m_ds, 1)
                ' Stays empty when chkInventar is unchecked or the prefix query finds no rows, so
                ' the copy is inserted with an empty inventory number.
                Dim NewINVNR As String = ""
                Dim query As String

                If chkInventar.Checked Then
                    If chkReplaceWert.Checked = False Then
                        NewINVNR = IVMMain.GetNewInventarnr(m_ds, 1)
                    Else
                        If tbReplaceWert.Text <> String.Empty Then
                            Dim dt As New DataTable
                            ' Takes the text after the prefix and adds 1 to its maximum. The
                            ' suffix length becomes the padding width, with one row per suffix
                            ' length.
                            Dim readstamm As String = "select max(substring(inventarnummer," + CStr(tbReplaceWert.Text.Length + 1) + ",len(inventarnummer)))+1 as nextnr," +
                            "len(inventarnummer)-" + CStr(tbReplaceWert.Text.Length) + " as auffuellende0" +
                        " from T_UM_INVENTAR_SAP" + vbNewLine

                            readstamm += " where inventarnummer like '" + SqlText(tbReplaceWert.Text) + "%'"
                            readstamm += "group by len(inventarnummer)-" + CStr(tbReplaceWert.Text.Length)
                            dt = m_ds.RunQuery(readstamm)

                            If dt.Rows.Count > 0 Then
                                ' Only the first returned row is used. For example, prefix "AB"
                                ' with "AB0041" stored gives nextnr 42 and width 4, so
                                ' Right("00000000042", 4) yields "AB0042".
                                NewINVNR = tbReplaceWert.Text + Strings.Right("000000000" & dt.Rows(0)("nextnr"), CInt(dt.Rows(0)("auffuellende0")))
                            End If
                        Else
                            MsgBox("Bitte geben sie einen Wert ein, der ersetzt werden soll. ", vbInformation)
                            ' The prefix is checked on the first pass, so this leaves before
                            ' anything is inserted.
                            Exit Sub
                        End If
                    End If
                End If

                ' All remaining columns are taken from every row matching the source asset number.
                query = "insert into T_UM_INVENTAR_SAP (Anlagennummer,Inventarnummer,Anlagenunternummer,Kostenstelle,Standort,Anlagenklasse," _
                     + vbNewLine + "Aktivierungsdatum,Zuweisungsdatum,Bezeichnung,[Bezeichnung 2],Seriennummer,IXFMS_RKVID,NICHT_GEFUNDEN,VONDAT,Barcode,ORGBEZ)" _
                     + vbNewLine _
                     + "(Select '" + SqlText(NewAnlNr) + "','" + SqlText(NewINVNR) + "',Anlagenunternummer,Kostenstelle,Standort,Anlagenklasse,Aktivierungsdatum,Zuweisungsdatum,Bezeichnung,[Bezeichnung 2]," _
                     + vbNewLine _
                     + "Seriennummer,IXFMS_RKVID,NICHT_GEFUNDEN,VONDAT,Barcode,ORGBEZ from T_UM_INVENTAR_SAP where Anlagennummer='" + SqlText(m_Anlagennummer) + "')" + vbNewLine

                m_ds.RunQuery(query)
            Next
            MsgBox("Kopieren erfolgreich! ", vbInformation)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' The dialog stays open, and rows inserted before the error remain.
            Call LogHandler.ShowError(GetType(FCopyINV), "Fehler beim Hinzufügen " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub chkReplaceWert_CheckedChanged(sender As Object, e As EventArgs) Handles chkReplaceWert.CheckedChanged
        tbReplaceWert.Enabled = chkReplaceWert.Checked
    End Sub
End Class
