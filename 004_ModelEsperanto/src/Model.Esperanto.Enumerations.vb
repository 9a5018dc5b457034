''' <summary>
''' Defines the integer codes for loan, reservation and user states, languages and roles;
''' EstadoPrestamoEnum has no zero member, so the code-analysis rule asking for one is suppressed.
''' </summary>
<System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1008:EnumsShouldHaveZeroValue")> _
Public Enum EstadoPrestamoEnum

    Formalizado = 1

    Retornado = 2

End Enum

Public Enum EstadoReservaEnum

    Reservada = 1

    Cancelada = 2

    EnPrestamo = 3

End Enum

Public Enum EstadoUsuario

    Ninguno = -1

    Activo = 1

    Inactivo = 0

End Enum

Public Enum IdiomaEnum

    Castellano = 1

    Catala = 2

End Enum

Public Enum RolEnum

    Buscador = -1

    Administrador = 1

    Usuario = 2

    Invitado = 3

End Enum
