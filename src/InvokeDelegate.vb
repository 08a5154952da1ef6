''' <summary>
''' The work that Test_ar's background workers hand to the window's thread with Control.Invoke.
''' </summary>
Public Delegate Sub InvokeDelegate()
