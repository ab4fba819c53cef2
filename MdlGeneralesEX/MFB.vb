''' <summary>Lo que todo formulario de documento implementa.</summary>
Public Interface MFB
    Sub habilitarDeshabilitarCaptura()
    Function ValidaCampos() As Integer
    Function actualizacionDeDocumento() As Boolean
    Sub EnlazarControles()
End Interface
