Imports System.Windows.Forms
Imports System.Runtime.InteropServices

<Microsoft.VisualBasic.ComClass(RegCheck.ClassId, RegCheck.InterfaceId, RegCheck.EventsId), ProgId("Miridor.RegCheck")> _
Public Class RegCheck
    ' These GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "31D68A32-E794-423B-AE37-851C22DB3059"
    Public Const InterfaceId As String = "2F8D4566-FA19-4268-9629-9137228DA61A"
    Public Const EventsId As String = "216E47F6-3866-407E-A7F3-1211E5627973"

    Private frmRegisterCheck As RegistrationCheck

    ' A creatable COM class must have a Public Sub New() 
    ' with no parameters, otherwise, the class will not be 
    ' registered in the COM registry and cannot be created 
    ' via CreateObject.
    Public Sub New()
        MyBase.New()
    End Sub
    Public Property sysDep As String
    Public Property usCode As String
    Public Property mdvInit As String
    Public Property Lg As String

    Public Sub Test()
    End Sub

    Public Function LaunchCheck(sysdepArg As String, uscodeArg As String, lgArg As String) As Boolean
        Try
            sysDep = sysdepArg
            usCode = uscodeArg
            Lg = lgArg
            mdvInit = Guid.NewGuid().ToString()

            frmRegisterCheck = New RegistrationCheck(sysdepArg, uscodeArg, mdvInit, lgArg)

            frmRegisterCheck.ShowDialog()

        Catch ex As Exception
            MessageBox.Show(ex.Message + " " + ex.StackTrace)
        End Try
        Return True
    End Function
End Class
