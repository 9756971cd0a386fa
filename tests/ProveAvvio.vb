Public Class ProveAvvio

    <Fact>
    Sub ApriEstrattoDaCommandoCaricaParticelleFabbricatiEPunti()
        Dim Nome = ScriviEstratto()
        Esegui(Sub()
                   Module1.Commando = Nome
                   Principale.ToolStripMenuItem2.PerformClick()
                   Assert.Equal(Nome, Principale.Text)
                   Assert.Equal(8, Module1.PuntoNumero)
                   Assert.Equal(4, Module1.NumeroLinee)
                   Assert.Equal(4, Module1.NumeroFabb)
                   Assert.Equal(1, Module1.NumeroLineeTrat)
                   Assert.Equal(1, Module1.NumeroMisurate)
                   Assert.Equal("125", Module1.NParticella(0))
                   Assert.Equal(1990.0, Module1.PosBitmapX)
                   Assert.Equal(1, Module1.MancaImmagine)
               End Sub)
    End Sub

End Class
