' Defines the report payload that XmlSerializer writes, where Message holds one AppInfo, one
' EventInfo and one Systeminfo. Each part collects its data in its constructor, at the moment it
' is created, and keeps it in public fields so the serializer can write it. The parameterless
' constructors let XmlSerializer create the types and leave all fields empty.
Imports System.Net.NetworkInformation
Imports System.Xml.Serialization

Namespace ErrorReporting.MSGClasses

	<Serializable()> Public Class AppInfo
		Public name As String
		Public version As String
		Public AppModule As String
		Public AppExeDate As String
		Public AppModuleDate As String
		Public InstallPath As String
		Public loadedModules() As String
		Public Customername As String
		Public AppName As String

		Public Sub New()
		End Sub

		Public Sub New(ByVal custname As String, ByVal appName As String)
			Me.name = My.Application.Info.AssemblyName
			Me.version = My.Application.Info.Version.ToString

            ' GetEntryAssembly can return Nothing, for example in a process started by unmanaged
            ' code, so the calling assembly's file date is used instead.
            Me.AppExeDate = System.IO.File.GetLastWriteTime(If(Reflection.Assembly.GetEntryAssembly, Reflection.Assembly.GetCallingAssembly).Location).ToString(Registration.Registration.DateFormat)
            Me.AppModule = Reflection.Assembly.GetCallingAssembly.FullName
            Me.AppModuleDate = System.IO.File.GetLastWriteTime(System.Reflection.Assembly.GetCallingAssembly.Location).ToString(Registration.Registration.DateFormat)
            Me.InstallPath = My.Application.Info.DirectoryPath

			Dim lM As New List(Of String)
            ' Only the modules of the assembly containing this code are listed, not every assembly
            ' loaded in the process.
            For Each m As System.Reflection.Module In System.Reflection.Assembly.GetExecutingAssembly().GetLoadedModules()
				lM.Add(m.ToString)
			Next
			Me.loadedModules = lM.ToArray

			Me.Customername = custname
			Me.AppName = appName
		End Sub
	End Class

	<Serializable()> Public Class Systeminfo
		Public Name As String
		Public UserName As String
        Public domain As String
        Public NetworkInfo As String
        Public Win_FullName As String
        Public Win_Platform As String
        Public Win_Version As String
        Public Framework As String
        Public Processes() As String
        Public Ram As String

        Public Sub New()
            Dim ipGlobalProperties As IPGlobalProperties =
                            IPGlobalProperties.GetIPGlobalProperties()
            domain = ipGlobalProperties.DomainName

            Dim nics As NetworkInterface() =
            NetworkInterface.GetAllNetworkInterfaces()
            Me.NetworkInfo = ""
            For Each nic As NetworkInterface In nics
                Me.NetworkInfo = Me.NetworkInfo & nic.Name
                Try
                    If Not (nic.GetIPProperties().GetIPv4Properties Is Nothing) Then
                        Me.NetworkInfo = Me.NetworkInfo & "---IP---"
                        For Each ip As IPAddressInformation In nic.GetIPProperties().UnicastAddresses
                            Me.NetworkInfo = Me.NetworkInfo & ip.Address.ToString & " / "
                        Next
                        Me.NetworkInfo = Me.NetworkInfo & vbCrLf
                    End If
                Catch ex As Exception
                End Try
            Next

			Me.Name = My.Computer.Name
			Me.UserName = My.User.Name

            Me.Win_FullName = My.Computer.Info.OSFullName
            Me.Win_Platform = My.Computer.Info.OSPlatform
            ' IntPtr.Size gives the bitness of this process, not of the operating system, so a
            ' 32-bit process on 64-bit Windows reports x86.
            If IntPtr.Size = 8 Then
                Me.Win_Platform = Me.Win_Platform & " / x64"
            ElseIf IntPtr.Size = 4 Then
                Me.Win_Platform = Me.Win_Platform & " / x86"
            End If

			Me.Win_Version = My.Computer.Info.OSVersion

            Me.Ram = My.Computer.Info.AvailablePhysicalMemory & "/" & My.Computer.Info.TotalPhysicalMemory

            Dim p() As Process = Process.GetProcesses
            Dim pl As New List(Of String)
            For Each pr As Process In p
                Dim t As String = pr.ProcessName & " Norm/Virt Mem: " & pr.PrivateMemorySize64 & "/" & pr.VirtualMemorySize64
                Try
                    ' TotalProcessorTime can throw for processes the user may not inspect, and the
                    ' entry is then kept without the time. Nothing separates the time from the
                    ' memory figures, so an entry reads like "app Norm/Virt Mem:
                    ' 100/200ProcTime(s): 1.5".
                    t = t & "ProcTime(s): " & pr.TotalProcessorTime.TotalSeconds
                Catch ex As Exception
                End Try
                pl.Add(t)
                pr.Dispose()
            Next
            Me.Processes = pl.ToArray
        End Sub
	End Class

	<Serializable()> Public Class EventInfo
		Public exceptionStr As String
		Public Time As String

        Public Sub New()

        End Sub

		Public Sub New(ByVal ex As Exception)
			If ex IsNot Nothing Then exceptionStr = exception2Str(ex, 0)
            Time = Now.ToString(Registration.Registration.DateFormat)
        End Sub

        ''' <summary>
        ''' Every line starts with depth * 4 spaces, but only the first line of a multi-line text
        ''' such as ToString or StackTrace is indented. Inner exceptions recurse with depth + 1, and
        ''' the prefix added before the recursive result stacks on that result's own prefix. As a
        ''' result, the first line of the first inner exception gets 0 + 4 = 4 spaces, and the first
        ''' line of the second level gets 4 + 8 = 12.
        ''' </summary>
        Private Function exception2Str(ByVal ex As Exception, ByVal depth As Integer) As String
            Dim tstr As String = ""
            tstr = tstr & New String(" "c, depth * 4) & ex.Message & vbCrLf
            tstr = tstr & New String(" "c, depth * 4) & vbCrLf
            tstr = tstr & New String(" "c, depth * 4) & ex.ToString & vbCrLf
            tstr = tstr & New String(" "c, depth * 4) & "STACKTRACE" & vbCrLf
            tstr = tstr & New String(" "c, depth * 4) & ex.StackTrace & vbCrLf
            tstr = tstr & New String(" "c, depth * 4) & vbCrLf
            If ex.InnerException IsNot Nothing Then
                tstr = tstr & New String(" "c, depth * 4) &
                "##############         INNER EXCEPTION       ###########################" & vbCrLf & vbCrLf
                tstr = tstr & New String(" "c, depth * 4) &
                    exception2Str(ex.InnerException, depth + 1) & vbCrLf
            End If
            Return tstr
        End Function
    End Class

    <Serializable()> Public Class Message
		Public pAppInfo As AppInfo
		Public pEventInfo As EventInfo
		Public pSystemInfo As Systeminfo

		Public Sub New(ByVal AInfo As AppInfo, ByVal EInfo As EventInfo, ByVal SInfo As Systeminfo)
            pAppInfo = AInfo
            pEventInfo = EInfo
            pSystemInfo = SInfo
        End Sub

        Public Sub New()

        End Sub
    End Class
End Namespace
