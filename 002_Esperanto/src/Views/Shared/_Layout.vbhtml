<!DOCTYPE html>
<html>
<head>
    <meta charset="utf-8" />
    <title>Esperanto</title>
</head>
<body>
    <header>
        <a href="@Url.Action("Index", "Home")"><img src="@Url.Image("logo.png")" alt="Esperanto" width="48" height="48" /></a>
        <nav>
            <a href="@Url.Action("Index", "Home")">@Translation(Html, "Inicio")</a> |
            <a href="@Url.Action("Buscador", "Libros")">@Translation(Html, "Libros")</a> |
            <a href="@Url.Action("Nuevo", "Libros")">@Translation(Html, "NuevoLibro")</a> |
            <a href="@Url.Action("Index", "Reservas")">@Translation(Html, "Reservas")</a> |
            <a href="@Url.Action("Index", "Prestamos")">@Translation(Html, "Prestamos")</a> |
            <a href="@Url.Action("Buscador", "Usuarios")">@Translation(Html, "Usuarios")</a> |
            <a href="@Url.Action("Perfil", "Usuarios")">@Translation(Html, "Perfil")</a> |
            <a href="@Url.Action("Registro", "Usuarios")">@Translation(Html, "Registro")</a> |
            <a href="@Url.Action("recover", "Usuarios")">@Translation(Html, "RecuperarPassword")</a>
        </nav>
    </header>
    @RenderBody()
    <div id="respuesta"></div>
    <script>
        // Forms and buttons post here and the answer goes into the element named by data-target
        // (an input gets it as its value); after "True" the page goes to data-next.
        function post(url, body, target, next) {
            var request = new XMLHttpRequest();
            request.open('POST', url);
            request.setRequestHeader('Content-Type', 'application/x-www-form-urlencoded');
            request.onload = function () {
                if (next && request.responseText === 'True') { location.href = next; return; }
                var element = document.getElementById(target || 'respuesta');
                if (element.tagName === 'INPUT') element.value = request.responseText; else element.innerHTML = request.responseText;
            };
            request.send(body);
        }
        document.addEventListener('submit', function (e) {
            var form = e.target;
            e.preventDefault();
            post(form.action, new URLSearchParams(new FormData(form)).toString(), form.getAttribute('data-target'), form.getAttribute('data-next'));
        });
        document.addEventListener('click', function (e) {
            var button = e.target;
            if (!button.hasAttribute('data-post')) return;
            post(button.getAttribute('data-post'), button.getAttribute('data-body'), button.getAttribute('data-target'), button.getAttribute('data-next'));
        });
    </script>
</body>
</html>
