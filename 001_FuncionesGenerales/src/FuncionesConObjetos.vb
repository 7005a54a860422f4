''' <summary>
''' A public class declared with no members, so its instances carry no state.
''' </summary>
Public Class FuncionesConObjetos
End Class
