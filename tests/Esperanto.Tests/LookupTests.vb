Imports Business.Esperanto
Imports Model.Esperanto
Imports Xunit

Public Class LookupTests

    <Fact>
    Public Sub GetAllTraducciones_GivesEachLanguageItsOwnTexts()
        ' Each call returns only the rows of its language. The label "Usuario" is the key in both
        ' lists; only its Traduccion differs.
        Dim castellano As List(Of vwTraducciones) = TraduccionesManager.Instance.GetAllTraducciones(IdiomaEnum.Castellano)
        Dim catala As List(Of vwTraducciones) = TraduccionesManager.Instance.GetAllTraducciones(IdiomaEnum.Catala)

        Assert.Equal("Usuario", castellano.Single(Function(t) t.Etiqueta = "Usuario").Traduccion)
        Assert.Equal("Usuari", catala.Single(Function(t) t.Etiqueta = "Usuario").Traduccion)
        ' Every row of the Catalan list carries that language's id, so rows of other languages do
        ' not slip in.
        Assert.All(catala, Sub(t) Assert.Equal(CInt(IdiomaEnum.Catala), t.IdIdioma))
    End Sub

    <Fact>
    Public Sub LookupLists_AreRead()
        ' Each lookup procedure returns the seeded rows. The state ids are compared after sorting,
        ' so the order the procedures return them in does not matter, and each state table must
        ' hold exactly these ids.
        Assert.NotEmpty(LibrosManager.Instance.Get_Autor())
        Assert.NotEmpty(LibrosManager.Instance.Get_Editorial())
        Assert.Contains(LibrosManager.Instance.Get_Genero(), Function(g) g.Descripcion = "Novela")
        Assert.Contains(LibrosManager.Instance.GetIdiomaLibro(), Function(i) i.Descripcion = "Catala")
        Assert.Contains(LibrosManager.Instance.GetTipoLibro(), Function(t) t.Descripcion = "Libro")
        Assert.Equal({1, 2}, PrestamosManager.Instance.GetEstadoPrestamo().Select(Function(e) e.EstadoPrestamoId).OrderBy(Function(i) i))
        Assert.Equal({1, 2, 3}, ReservasManager.Instance.GetEstadosReserva().Select(Function(e) e.EstadoReservaId).OrderBy(Function(i) i))
    End Sub

End Class
