''' <summary>
''' The steps that every document form offers to the framework: capture by state and role, binding
''' of its catalogues, validation of its fields and update of the document on the service.
''' </summary>
Public Interface MFB
    Sub habilitarDeshabilitarCaptura()
    Sub EnlazarControles()
    Function ValidaCampos() As Int32
    Function actualizacionDeDocumento() As Boolean
End Interface
