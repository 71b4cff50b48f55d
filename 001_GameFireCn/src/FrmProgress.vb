''' <summary>
''' Progress form class; no members of its own are declared here.
''' </summary>
Public Class FrmProgress

End Class
