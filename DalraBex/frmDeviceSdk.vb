''' <summary>
''' Declares a public class whose body holds no members or behavior.
''' </summary>
Public Class frmDeviceSdk

End Class
