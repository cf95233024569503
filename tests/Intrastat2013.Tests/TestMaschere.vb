' Every form of the first commit constructs under Mono, with the Janus stand-in and its .resx
' (issue 4).
Public Class TestMaschere

    <Fact>
    Public Sub OgniMascheraSiCostruisce()
        For Each Tipo In {GetType(frmModello), GetType(frmINTRA1Bis), GetType(frmINTRA1Quater), GetType(frmINTRA1Quinquies),
                          GetType(frmINTRA2Quater), GetType(frmINTRA2Quinquies), GetType(frmImportaCSV), GetType(frmImportaFile),
                          GetType(frmRicerca), GetType(frmStart), GetType(frmTabelle), GetType(frmVerificaVAT)}
            Using Maschera As Form = CType(Activator.CreateInstance(Tipo), Form)
                Assert.NotNull(Maschera.Icon)
            End Using
        Next
        Using Verifica As New frmVerificaVAT
            Assert.Equal(5, Verifica.rptcListaCodiciIVAErrati.RootTable.Columns.Count)
        End Using
    End Sub

End Class
