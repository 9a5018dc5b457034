Imports Business.Esperanto
Imports Model.Esperanto
Imports Xunit

Public Class LibrosManagerTests

    <Fact>
    Public Sub AddLibro_GetLibroWithItsLookups_ThenEditLibro()
        Dim id As Integer = TestData.AddLibro(2, "La mort i la primavera")
        Dim libro As Libros = LibrosManager.Instance.GetLibro(id)

        ' These Descripcion reads only work because GetLibro loaded all five references before
        ' disposing its context.
        Assert.Equal("La mort i la primavera", libro.Titulo)
        Assert.Equal("Mercè Rodoreda", libro.Autor.Descripcion)
        Assert.Equal("Edicions 62", libro.Editorial.Descripcion)
        Assert.Equal("Novela", libro.Genero.Descripcion)
        Assert.Equal("Catala", libro.IdiomaLibro.Descripcion)
        Assert.Equal("Libro", libro.TipoDocumento.Descripcion)

        libro.Titulo = "Mirall trencat"
        libro.AutorId = 2
        libro.Stock = 5
        ' EditLibro reports 1 for the one stored row. The new AutorId is read back below through
        ' the reloaded Autor reference.
        Assert.Equal(1, LibrosManager.Instance.EditLibro(libro))

        ' The book is read through a fresh context, so the checks see what the procedure stored
        ' rather than the edited object.
        Dim edited As Libros = LibrosManager.Instance.GetLibro(id)
        Assert.Equal("Mirall trencat", edited.Titulo)
        Assert.Equal("Miguel de Cervantes", edited.Autor.Descripcion)
        Assert.Equal(5, edited.Stock)
    End Sub

    <Fact>
    Public Sub Buscar_FiltersByTextAndIdsAndLoadsTheAuthor()
        ' "quijote" matches part of the title regardless of case. Editorial 2 and language 1 act
        ' as extra filters, while -1 and empty text leave the other criteria open.
        Dim found As List(Of Libros) = LibrosManager.Instance.Buscar("quijote", 2, -1, -1, -1, "", 1, -1, -1)
        Assert.Equal("Don Quijote de la Mancha", found.Single().Titulo)
        Assert.Equal("Miguel de Cervantes", found.Single().Autor.Descripcion)

        ' Editorial 1 excludes the same book, which shows the ids really filter.
        Assert.Empty(LibrosManager.Instance.Buscar("quijote", 1, -1, -1, -1, "", -1, -1, -1))
        ' Nothing for both texts is taken as "no filter". Counting only ids up to 3 keeps books
        ' added by other tests out of the check.
        Assert.Equal(3, LibrosManager.Instance.Buscar(Nothing, -1, -1, -1, -1, Nothing, -1, -1, -1).Where(Function(l) l.LibroId <= 3).Count())
    End Sub

End Class
