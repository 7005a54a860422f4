''' <summary>
''' A public class declared with no members, so instances hold no state.
''' </summary>
Public Class OperacionDataSet
End Class
