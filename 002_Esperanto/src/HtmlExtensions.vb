' Supplies Razor view helpers: a date formatter, a translation writer, a text shortener and a set
' of HtmlHelper extensions that render select elements. Each drop-down builds SelectListItem
' entries, either from a manager singleton's lookup list or from fixed values. It labels them
' through CacheHelper.Traduccio with the session language from SessionHelper.IdIdioma, marks the
' entry matching the requested id, and passes the list to DropDownList with the given CSS class.
' Labels therefore follow the current session's language at render time, and lookup-based lists
' are requested from their manager on every call.
Imports System.Web
Imports System.Web.Mvc
Imports System.Runtime.CompilerServices


Public Module HtmlExtensions


#Region "CONSTANTS"
    Const HTML_BLANKSPACE As String = "&nbsp;"
    ''' <summary>
    ''' Custom pattern with a two-digit day, a two-digit month and a four-digit year; when
    ''' formatting, the slash is replaced by the current culture's date separator.
    ''' </summary>
    Const FORMAT_DATA As String = "dd/MM/yyyy"
#End Region

    ''' <summary>
    ''' Returns the date as FORMAT_DATA text, or an empty string when there is no value or the value
    ''' equals Date's default (CDate(Nothing) is Date.MinValue), so unset dates show as blank. It
    ''' has no Extension attribute, so it is called as a plain module function.
    ''' </summary>
    Public Function GetFormat_Date(ByRef dat As Nullable(Of Date)) As String

        Dim f_r As String = String.Empty
        If dat.HasValue AndAlso dat <> CDate(Nothing) Then
            f_r = dat.Value.ToString(FORMAT_DATA)
        End If
        Return f_r
    End Function

    ''' <summary>
    ''' Looks up the label key etiqueta in the session's language and writes the result through Raw,
    ''' so the translated text reaches the page without HTML encoding and any markup in it renders.
    ''' Like its two neighbours it lacks the Extension attribute, so the helper is passed
    ''' explicitly.
    ''' </summary>
    Public Function Translation(ByRef helper As HtmlHelper, etiqueta As String) As IHtmlString

        Return helper.Raw(CacheHelper.Traduccio(SessionHelper.IdIdioma, etiqueta))
    End Function
    ''' <summary>
    ''' Length is judged on the trimmed text, but a short string is returned untrimmed; a long one
    ''' is trimmed, cut to MaxLength characters and given a " .." suffix. Example: "  abcdef  " with
    ''' MaxLength 4 has a trimmed length of 6, so the result is "abcd ..". A null s or a negative
    ''' MaxLength raises an exception.
    ''' </summary>
    Public Function EllipsisText(ByRef helper As HtmlHelper, s As String, MaxLength As Integer) As String

        If s.Trim().Length <= MaxLength Then
            Return s
        Else
            Return s.Trim.Substring(0, MaxLength) & " .."
        End If
    End Function


    ''' <summary>
    ''' Renders the role selector. The default option is added before AddRange and outside the sort,
    ''' so it always comes first; roles follow, ordered by translated label. SelectedId is an Object
    ''' compared with each RolId by late binding, so either a boxed Integer or a numeric string
    ''' matches. When Get_Rol returns Nothing, the select is rendered with no options at all.
    ''' </summary>
    <Extension>
    Public Function DropDownRol(ByRef helper As HtmlHelper, Name As String, CssStyle As String, Optional ExcludeInvitado As Boolean = False, Optional SelectedId As Object = 0) As MvcHtmlString
        Dim list As List(Of Model.Esperanto.Rol) = Business.Esperanto.UsuariosManager.Instance.Get_Rol
        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)

        If Not list Is Nothing Then
            ListaSelect.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
            ' Each role description is used as a translation key, and the translated text is
            ' trimmed again. The sort key is an empty string for any entry whose value equals 0,
            ' which puts such entries ahead of all named ones; OrderBy is stable, so ties keep
            ' list order.
            ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.RolId, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, item.Descripcion.Trim()).Trim(), .Selected = (item.RolId = SelectedId)}) _
                                    .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))
        End If

        ' The anonymous object becomes the HTML attributes, which gives the select its class
        ' attribute. MVC may still take the selected value from ModelState or ViewData stored
        ' under Name rather than from the Selected flags.
        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function


    ''' <summary>
    ''' Renders a fixed user-state selector with a default, an active and an inactive entry. Unlike
    ''' the lookup-based helpers, the default entry sits inside the sorted list, so it leads only if
    ''' its value compares equal to 0; otherwise it is ordered by its translated text along with the
    ''' others.
    ''' </summary>
    <Extension>
    Public Function DropDownEstado(ByRef helper As HtmlHelper, Name As String, CssStyle As String, Optional SelectedId As Object = 0) As MvcHtmlString
 
        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)
        ' Typed as List(Of Object), so item.Value and item.Text below are resolved by late binding
        ' at run time.
        Dim list = New List(Of Object)
        list.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
        list.Add(New SelectListItem With {.Value = Model.Esperanto.EstadoUsuario.Activo, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "Activo")})
        list.Add(New SelectListItem With {.Value = Model.Esperanto.EstadoUsuario.Inactivo, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "Inactivo")})

        ' Each entry is copied. Inside the initializer, .Value refers to the copy's Value that was
        ' just set, so the entry whose string value matches SelectedId is the one marked selected.
        ' With the default SelectedId of 0, an entry whose value is 0 is preselected.
        ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.Value, .Text = item.Text, .Selected = (.Value = SelectedId)}) _
                                   .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))

        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function

    ''' <summary>
    ''' Follows the same fixed-list pattern as DropDownEstado, offering the two IdiomaEnum values
    ''' with translated labels.
    ''' </summary>
    <Extension>
    Public Function DropDownIdioma(ByRef helper As HtmlHelper, Name As String, CssStyle As String, Optional SelectedId As Object = 0) As MvcHtmlString

        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)
        Dim list = New List(Of Object)
        list.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
        list.Add(New SelectListItem With {.Value = Model.Esperanto.IdiomaEnum.Castellano, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "Castellano")})
        list.Add(New SelectListItem With {.Value = Model.Esperanto.IdiomaEnum.Catala, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "Catala")})

        ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.Value, .Text = item.Text, .Selected = (.Value = SelectedId)}) _
                                   .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))
        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function

    ''' <summary>
    ''' Offers values 1 and 2 labelled with the literal strings "Si" and "No"; only the default
    ''' entry is translated, so these two labels stay the same in every session language.
    ''' </summary>
    <Extension>
    Public Function DropDownPlazo(ByRef helper As HtmlHelper, Name As String, CssStyle As String, Optional SelectedId As Object = 0) As MvcHtmlString

        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)
        Dim list = New List(Of Object)
        list.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
        list.Add(New SelectListItem With {.Value = 1, .Text = "Si"})
        list.Add(New SelectListItem With {.Value = 2, .Text = "No"})

        ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.Value, .Text = item.Text, .Selected = (.Value = SelectedId)}) _
                                   .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))

        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function

    ''' <summary>
    ''' Author names are shown as stored, trimmed but not translated. SelectedId is an Integer here,
    ''' so callers must pass an id instead of relying on a default.
    ''' </summary>
    <Extension>
    Public Function DropDownAutor(ByRef helper As HtmlHelper, Name As String, CssStyle As String, SelectedId As Integer) As MvcHtmlString
        Dim list As List(Of Model.Esperanto.Autor) = Business.Esperanto.LibrosManager.Instance.Get_Autor
        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)

        If Not list Is Nothing Then
            ListaSelect.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
            ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.AutorId, .Text = item.Descripcion.Trim(), .Selected = (item.AutorId = SelectedId)}) _
                                    .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))
        End If

        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function

    ''' <summary>
    ''' Book languages come from GetIdiomaLibro. Each description is used as a translation key, and
    ''' unlike the role list the translated text is not trimmed again.
    ''' </summary>
    <Extension>
    Public Function DropDownIdiomaLibro(ByRef helper As HtmlHelper, Name As String, CssStyle As String, SelectedId As Integer) As MvcHtmlString
        Dim list As List(Of Model.Esperanto.IdiomaLibro) = Business.Esperanto.LibrosManager.Instance.GetIdiomaLibro
        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)

        If Not list Is Nothing Then
            ListaSelect.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
            ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.IdiomaId, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, item.Descripcion.Trim()), .Selected = (item.IdiomaId = SelectedId)}) _
                                    .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))
        End If


        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function

    ''' <summary>
    ''' Document types come from GetTipoLibro and are labelled through translation; the default
    ''' entry leads and the rest sort by label.
    ''' </summary>
    <Extension>
    Public Function DropDownTipoDocumento(ByRef helper As HtmlHelper, Name As String, CssStyle As String, SelectedId As Integer) As MvcHtmlString
        Dim list As List(Of Model.Esperanto.TipoDocumento) = Business.Esperanto.LibrosManager.Instance.GetTipoLibro
        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)

        If Not list Is Nothing Then
            ListaSelect.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
            ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.TipoId, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, item.Descripcion.Trim()), .Selected = (item.TipoId = SelectedId)}) _
                                    .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))
        End If


        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function

    ''' <summary>
    ''' Publishers are listed untranslated, as authors are, but SelectedId is an optional Object
    ''' defaulting to 0 and is compared with each EditorialId by late binding.
    ''' </summary>
    <Extension>
    Public Function DropDownEditorial(ByRef helper As HtmlHelper, Name As String, CssStyle As String, Optional SelectedId As Object = 0) As MvcHtmlString
        Dim list As List(Of Model.Esperanto.Editorial) = Business.Esperanto.LibrosManager.Instance.Get_Editorial
        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)

        If Not list Is Nothing Then
            ListaSelect.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
            ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.EditorialId, .Text = item.Descripcion.Trim(), .Selected = (item.EditorialId = SelectedId)}) _
                                    .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))
        End If

        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function

    ''' <summary>
    ''' Genres follow the role pattern: labels are translated and trimmed again, and the default
    ''' entry comes before the sorted genres.
    ''' </summary>
    <Extension>
    Public Function DropDownGenero(ByRef helper As HtmlHelper, Name As String, CssStyle As String, Optional SelectedId As Object = 0) As MvcHtmlString
        Dim list As List(Of Model.Esperanto.Genero) = Business.Esperanto.LibrosManager.Instance.Get_Genero
        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)

        If Not list Is Nothing Then
            ListaSelect.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
            ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.GeneroId, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, item.Descripcion.Trim()).Trim(), .Selected = (item.GeneroId = SelectedId)}) _
                                    .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))
        End If

        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function

    ''' <summary>
    ''' Fixed availability selector with values 1 and 2; unlike DropDownPlazo, its labels are
    ''' translated.
    ''' </summary>
    <Extension>
    Public Function DropDownDisponibilidad(ByRef helper As HtmlHelper, Name As String, CssStyle As String, SelectedId As Integer) As MvcHtmlString

        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)
        Dim list = New List(Of Object)
        list.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
        list.Add(New SelectListItem With {.Value = 1, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "Disponible")})
        list.Add(New SelectListItem With {.Value = 2, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "NoDisponible")})

        ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.Value, .Text = item.Text, .Selected = (.Value = SelectedId)}) _
                                   .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))

        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function

    ''' <summary>
    ''' Takes no selection parameter. SelectedId is fixed to ValorNuloINT, so the entry built from
    ''' that value is the one marked selected and the other two never are, unless MVC takes a value
    ''' from ModelState or ViewData under Name.
    ''' </summary>
    <Extension>
    Public Function DropDownPrestamo(ByRef helper As HtmlHelper, Name As String, CssStyle As String) As MvcHtmlString

        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)
        Dim list = New List(Of Object)
        Dim SelectedId As Integer = Model.Esperanto.Generales.ValorNuloINT
        list.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
        list.Add(New SelectListItem With {.Value = 1, .Text = "Si"})
        list.Add(New SelectListItem With {.Value = 2, .Text = "No"})

        ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.Value, .Text = item.Text, .Selected = (.Value = SelectedId)}) _
                                   .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))
 
        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function

    ''' <summary>
    ''' Loan states come from PrestamosManager. When GetEstadoPrestamo returns Nothing, the select
    ''' has no options, not even the default one.
    ''' </summary>
    <Extension>
    Public Function DropDownEstadosPrestamos(ByRef helper As HtmlHelper, Name As String, CssStyle As String, Optional SelectedId As Object = 0) As MvcHtmlString
        Dim list As List(Of Model.Esperanto.EstadoPrestamo) = Business.Esperanto.PrestamosManager.Instance.GetEstadoPrestamo
        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)

        If Not list Is Nothing Then
            ListaSelect.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
            ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.EstadoPrestamoId, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, item.Descripcion.Trim()).Trim(), .Selected = (item.EstadoPrestamoId = SelectedId)}) _
                                    .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))
        End If

        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function

    <Extension>
    Public Function DropDownEstadosReserva(ByRef helper As HtmlHelper, Name As String, CssStyle As String, Optional SelectedId As Object = 0) As MvcHtmlString
        ' Reservation states from ReservasManager follow the same path: the default entry comes
        ' first, then the states by translated label, with EstadoReservaId compared against
        ' SelectedId by late binding.
        Dim list As List(Of Model.Esperanto.EstadoReserva) = Business.Esperanto.ReservasManager.Instance.GetEstadosReserva
        Dim ListaSelect As List(Of SelectListItem) = New List(Of SelectListItem)

        If Not list Is Nothing Then
            ListaSelect.Add(New SelectListItem With {.Value = Model.Esperanto.Generales.ValorNuloINT, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, "DefaultOption")})
            ListaSelect.AddRange(list.Select(Function(item) New SelectListItem With {.Value = item.EstadoReservaId, .Text = CacheHelper.Traduccio(SessionHelper.IdIdioma, item.Descripcion.Trim()).Trim(), .Selected = (item.EstadoReservaId = SelectedId)}) _
                                    .OrderBy(Function(s) IIf(s.Value = 0, "", s.Text)))
        End If

        Return helper.DropDownList(Name, ListaSelect, New With {.class = CssStyle})
    End Function


End Module
