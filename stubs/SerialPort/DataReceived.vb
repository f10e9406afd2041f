Imports System.IO.Ports
Imports System.Reflection

' Stand-in for the DataReceived event that Mono's SerialPort never raises (its OnDataReceived has
' no caller). Built into the program only off Windows. From the form's load, a background thread
' raises lspEMS's own DataReceived, through the port's OnDataReceived, while the port is open and
' bytes wait: one call at a time, as .NET's event thread does.
Partial Public Class frmMain

    Private Sub lspEMS_DataReceived_Raise(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim raise As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim args As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Object() {SerialData.Chars}, Nothing)
        Dim t As New Threading.Thread(Sub()
                                          Do Until IsDisposed
                                              Threading.Thread.Sleep(10)
                                              Try
                                                  If lspEMS.IsOpen AndAlso lspEMS.BytesToRead > 0 Then raise.Invoke(lspEMS, New Object() {args})
                                              Catch
                                              End Try
                                          Loop
                                      End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

End Class
