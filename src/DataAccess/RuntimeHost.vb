Namespace DataAccess
Public Class RuntimeHost

    Private Const dba_v_ma As Byte = 1
    Private Const dba_v_mi As Byte = 0
    Private Shared dba_Initiated As Boolean = False
    Private Property dba_ID As Integer
    Private Property dba_Born As Date
    Private Shared ReadOnly Property APIDomain As String = "https://api.perfservice.example/v1/api.asmx/HelloWorld"
    Public Shared ReadOnly Property dba_ComputerSerial As String = AppConfig.ComputerSerial
    ''' <summary>
    ''' Computed once, when the class's shared members initialise. Later changes in connectivity are
    ''' not reflected.
    ''' </summary>
    Public Shared ReadOnly Property APIConnectionOK As Boolean = SystemUtils.IsUrlReachable(APIDomain)
    ''' <summary>
    ''' Setting a value stores it only when the ping returns True. A ping that throws forces the
    ''' stored value to False.
    ''' </summary>
    Public Shared Property APIEnabled As Boolean
        Set(value As Boolean)
            If Not SystemUtils.IsInternet Then
                _APIEnabled = False
            End If
            Try
                If My.Computer.Network.Ping(New Uri("https://perfmirror.example/")) Then
                    _APIEnabled = value
                End If

            Catch
                _APIEnabled = False
            End Try
        End Set
        Get
            Return _APIEnabled
        End Get
    End Property

    ''' <summary>
    ''' Runs its body only once per process because the flag is Shared. It prints connectivity and
    ''' admin status, then loads shared values from the API's dba_Get result. The flag is set only
    ''' after that load, so if the API call throws, the next construction retries.
    ''' </summary>
    Private Function Init()
        If Not dba_Initiated Then

            Console.WriteLine(New String("-"c, 99))
            Console.WriteLine(New String("-"c, 99))
            Console.WriteLine(New String("-"c, 99))
            Console.WriteLine(" ")
            Console.WriteLine("DBA:            .Init")
            Console.WriteLine("--------------------------------------------------------------------------------------------------\")
            Console.WriteLine("Checking internet connection ...")
            Console.WriteLine("dba_IsInternet: " & SystemUtils.IsInternet)
            Console.WriteLine("dba_APIConnectionOK: " & RuntimeHost.APIConnectionOK)
            If Not RuntimeHost.APIConnectionOK Then
                SystemUtils.PrintErrorLines(New List(Of String) From {"No connection to API was available. Unable to save data."})
            End If
            Console.WriteLine("AdminMode: " & SystemUtils.IsAdminMode())
            If Not SystemUtils.IsAdminMode Then
                Console.WriteLine("Some limitations will apply ... No internet publishing is possible.")
            End If
            ' PopulateObjectFromTable receives the type's full name as a string. That string must
            ' be kept in step if the class or namespace is renamed.
            SystemUtils.PopulateObjectFromTable("DataAccess.RuntimeHost", New Global.DataAccess.api.api().dba_Get(Nothing))
            dba_Initiated = True

            Console.WriteLine("")
            Console.WriteLine("dba_Initiated: " & True)
            Console.WriteLine("--------------------------------------------------------------------------------------------------/")
        End If
    End Function

    ''' <summary>
    ''' Shared backing field for APIEnabled, read and written only through that property.
    ''' </summary>
    Private Shared _APIEnabled As Boolean
    Enum PresetSlot
        [Default]
        Vault
        Storage
    End Enum


    ''' <summary>
    ''' Every construction, including subclasses such as CryptoHelper, calls Init, which does
    ''' nothing after the first call. ExtractFiles, by contrast, runs every time an instance is
    ''' created.
    ''' </summary>
    Public Sub New()
        Init()
        AppConfig.ExtractFiles(True, True, True, True, True, True, True, True, True, True, True, False)
    End Sub

End Class
End Namespace
