Imports System.Web.Optimization

''' <summary>
''' Registers the application's script and style bundles, each under a virtual path that pages
''' request as one combined file.
''' </summary>
Public Class BundleConfig
    ' Para obtener más información acerca de Bundling, visite http://go.microsoft.com/fwlink/?LinkId=301862
    Public Shared Sub RegisterBundles(ByVal bundles As BundleCollection)

        ' {version} matches the version number in the file name, so upgrading the jQuery script
        ' needs no change to this path.
        bundles.Add(New ScriptBundle("~/bundles/jquery").Include(
                    "~/Scripts/jquery-{version}.js"))

        ' Bundles jQuery UI together with its Spanish datepicker localization, so pages that load
        ' this bundle get both.
        bundles.Add(New ScriptBundle("~/bundles/jqueryui").Include(
                    "~/Scripts/jquery-ui-{version}.js",
                    "~/Scripts/jquery.ui.datepicker-es.js"))

        ' The trailing wildcards pull in every script whose name starts with these prefixes, not a
        ' single fixed file.
        bundles.Add(New ScriptBundle("~/bundles/jqueryval").Include(
                    "~/Scripts/jquery.unobtrusive*",
                    "~/Scripts/jquery.validate*"))


        bundles.Add(New ScriptBundle("~/bundles/modernizr").Include(
                    "~/Scripts/modernizr-*"))

        ' The bundle's virtual path lies in the same folder as the theme files, so relative image
        ' URLs inside the jQuery UI stylesheets still resolve when they are served combined.
        bundles.Add(New StyleBundle("~/Content/themes/base/css").Include(
                    "~/Content/themes/base/jquery.ui.core.css",
                    "~/Content/themes/base/jquery.ui.resizable.css",
                    "~/Content/themes/base/jquery.ui.selectable.css",
                    "~/Content/themes/base/jquery.ui.accordion.css",
                    "~/Content/themes/base/jquery.ui.autocomplete.css",
                    "~/Content/themes/base/jquery.ui.button.css",
                    "~/Content/themes/base/jquery.ui.dialog.css",
                    "~/Content/themes/base/jquery.ui.slider.css",
                    "~/Content/themes/base/jquery.ui.tabs.css",
                    "~/Content/themes/base/jquery.ui.datepicker.css",
                    "~/Content/themes/base/jquery.ui.progressbar.css",
                    "~/Content/themes/base/jquery.ui.theme.css"))


    End Sub
End Class
