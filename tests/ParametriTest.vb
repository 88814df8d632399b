Imports ClimaPDC.My

''' <summary>
''' Both tests connect through ImpostazioniTest.Scheda, which leaves Form1's polling on, and then
''' check the Parametri form the tab opens.
''' </summary>
Public Class ParametriTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Azzera()
    End Sub

    ' The Parametri tab and its sub-item each copy Form1's three grids into Parametri.
    <Theory>
    <InlineData("MetroTabItem2_Click")>
    <InlineData("MetroTabItem3_Click_2")>
    Public Sub TabCopiaLeTreGriglie(ByVal gestore As String)
        Using c As New Controllore(Registri.Base())
            ' Each handler name from InlineData opens the same Parametri form.
            ImpostazioniTest.Scheda(c, gestore)
            SuUI(Sub()
                     Dim p = MyProject.Forms.Parametri
                     Assert.True(p.Visible)
                     ' From the base registers the grids get 16 state rows, 11 parameter rows and
                     ' 4 remote-control rows. Index 15 is the 16th row, labelled "0016".
                     Assert.Equal(16, p.StatoDgv.Rows.Count)
                     Assert.Equal("0016", p.StatoDgv.Rows(15).Cells(0).Value)
                     ' Cell values are compared after Trim because some cells hold padded text.
                     Assert.Equal("5", CStr(p.StatoDgv.Rows(15).Cells(2).Value).Trim())
                     Assert.Equal(11, p.ParametriDgv.Rows.Count)
                     ' The first parameter row has 1000 in its first cell and shows the time
                     ' "10:30".
                     Assert.Equal(1000, CInt(p.ParametriDgv.Rows(0).Cells(0).Value))
                     Assert.Equal("10:30", p.ParametriDgv.Rows(0).Cells(2).Value)
                     Assert.Equal("50", CStr(p.ParametriDgv.Rows(10).Cells(2).Value).Trim())
                     Assert.Equal(4, p.CtrRemotoDgw.Rows.Count)
                     Assert.Equal("Comando TA", p.CtrRemotoDgw.Rows(2).Cells(1).Value)
                     Assert.Equal("1", CStr(p.CtrRemotoDgw.Rows(2).Cells(2).Value).Trim())
                 End Sub)
        End Using
    End Sub

    ' Salva parametri and Importa parametri open download set for export or import.
    <Theory>
    <InlineData("ButtonX1", "Scarica Parametri")>
    <InlineData("ButtonX2", "Importa Parametri")>
    Public Sub PulsanteApreDownload(ByVal pulsante As String, ByVal testo As String)
        Using c As New Controllore(Registri.Base())
            ImpostazioniTest.Scheda(c, "MetroTabItem2_Click")
            SuUI(Sub()
                     Dim p = MyProject.Forms.Parametri
                     ' Controls.Find with True also searches nested containers, and (0) takes the
                     ' first match for the button named in InlineData.
                     CType(p.Controls.Find(pulsante, True)(0), Button).PerformClick()
                     ' Either button hides Parametri and shows download, with download's ButtonX1
                     ' text naming the mode.
                     Assert.False(p.Visible)
                     Assert.True(MyProject.Forms.download.Visible)
                     Assert.Equal(testo, MyProject.Forms.download.ButtonX1.Text)
                 End Sub)
        End Using
    End Sub
End Class
