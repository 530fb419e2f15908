Imports Microsoft.Win32

''' <summary>
''' Keeps the Windows file association of the 'My Portfolio' extension (.clv) pointing at this
''' installation: the extension names the ProgID, and the ProgID's open command starts the
''' running executable with the file as its argument.
''' </summary>
Public Class RegistryUtil

    Private Const PORTFOLIO_EXTENSION As String = ".clv"
    Private Const PORTFOLIO_PROGID As String = "GaldaLor.Synergy.MyPortfolio"
    Private Const PORTFOLIO_DESCRIPTION As String = "GaldaLor Synergy 'My Portfolio'"
    Private Const OPEN_COMMAND_KEY As String = PORTFOLIO_PROGID & "\shell\open\command"

    ''' <summary>
    ''' The command the association must hold, e.g. "C:\Program Files\Synergy\GaldaLor Synergy.exe" "%1".
    ''' </summary>
    Private Shared ReadOnly Property OpenCommand() As String
        Get
            Return """" & Application.ExecutablePath & """ ""%1"""
        End Get
    End Property

    ''' <summary>
    ''' True when the extension is registered to the ProgID and its open command starts this
    ''' executable.
    ''' </summary>
    Public Shared Function checkFileAssociations() As Boolean
        Try
            Dim strProgId As String = Nothing
            Using rkExt As RegistryKey = Registry.ClassesRoot.OpenSubKey(PORTFOLIO_EXTENSION)
                If rkExt IsNot Nothing Then
                    strProgId = CStr(rkExt.GetValue(""))
                End If
            End Using
            If strProgId <> PORTFOLIO_PROGID Then
                Return False
            End If

            Using rkCommand As RegistryKey = Registry.ClassesRoot.OpenSubKey(OPEN_COMMAND_KEY)
                If rkCommand Is Nothing Then
                    Return False
                End If
                Return String.Compare(CStr(rkCommand.GetValue("")), OpenCommand, True) = 0
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the extension, ProgID and open command. False when the registry refuses the write
    ''' (no administrator rights); the caller then runs the registration tool elevated.
    ''' </summary>
    Public Shared Function setFileAssociations() As Boolean
        Try
            Using rkExt As RegistryKey = Registry.ClassesRoot.CreateSubKey(PORTFOLIO_EXTENSION)
                rkExt.SetValue("", PORTFOLIO_PROGID)
            End Using
            Using rkProgId As RegistryKey = Registry.ClassesRoot.CreateSubKey(PORTFOLIO_PROGID)
                rkProgId.SetValue("", PORTFOLIO_DESCRIPTION)
            End Using
            Using rkCommand As RegistryKey = Registry.ClassesRoot.CreateSubKey(OPEN_COMMAND_KEY)
                rkCommand.SetValue("", OpenCommand)
            End Using
            Return True
        Catch ex As UnauthorizedAccessException
            Return False
        Catch ex As Security.SecurityException
            Return False
        End Try
    End Function

End Class
