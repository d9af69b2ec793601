'The proxy that Form1 sends its requests through; its OK button closes the dialog.
Public Class ProxySettings

End Class
