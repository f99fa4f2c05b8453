' Writes the embedded fmod.dll resource into the system folder, then runs the main form; any
' failure while writing shows an error and ends startup before the form opens. CheckLicense first
' makes sure the native System.dll is registered once per run, then lets CheckKey judge the form's
' name and key.
Imports System.IO
Imports System.Runtime.InteropServices

Module Main
    Public FrmMain As Form_Main
    Private registered As Boolean
    <DllImport("System.dll", EntryPoint:="DllRegisterServer")> Private Function DllRegisterServer() As Integer
    End Function
    <DllImport("System.dll", EntryPoint:="CheckKey")> Private Function CheckKey(ByVal Name As String, ByVal Key As String) As Integer
    End Function
    <STAThread()> _
    Public Sub Main()
        Try
            Dim TmpFile As IO.FileStream
            Dim ResStream = Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("CrackME.fmod.dll")
            Dim SystemDir = Environment.GetFolderPath(Environment.SpecialFolder.System)
            ' FileMode.Create replaces any fmod.dll already in that folder.
            TmpFile = New IO.FileStream(SystemDir & "\fmod.dll", IO.FileMode.Create)
            Dim Buff(ResStream.Length - 1) As Byte
            ResStream.Read(Buff, 0, ResStream.Length)
            ResStream.Close()
            TmpFile.Write(Buff, 0, Buff.Length)
            TmpFile.Close()
            Buff = Nothing
        Catch ex As Exception
            MsgBox("Couldn't initialize Sound system !", MsgBoxStyle.Critical, "Aborting...")
            Exit Sub
        End Try

        ' CheckLicense reads the text boxes through this field, so it must be set before the form
        ' runs.
        FrmMain = New Form_Main
        Application.Run(FrmMain)
    End Sub
    Friend Function Register() As Boolean

        If Not registered Then
            ' A nonzero result counts as failure; the flag stays False, so the next call tries
            ' again.
            If DllRegisterServer() Then
                Throw New Exception("Couldn't register System.dll")
            End If
            registered = True
        End If
        Return registered

    End Function
    ''' <summary>
    ''' True only when System.dll accepts the key typed for the name; a failed registration throws.
    ''' </summary>
    Friend Function CheckLicense() As Boolean

        Register()
        Return CheckKey(FrmMain.Text_Name.Text, FrmMain.Text_Key.Text) <> 0

    End Function
End Module
