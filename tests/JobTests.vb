Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Xunit

' One test a job, through Form_Main as the program joins it. The sound system is the fmod.dll
' stand-in, so a song that was loaded has a nonzero handle until it is freed.
Public Class JobTests

    Private Shared Function Song(ByVal Form As Form_Main) As Integer
        Return GetType(Form_Main).GetField("SongHandle", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form)
    End Function

    <Fact()> _
    Public Sub StartCopiesTheSoundLibraryAndPlaysTheSong()
        Dim Copy = Environment.GetFolderPath(Environment.SpecialFolder.System) & "\fmod.dll"
        File.Delete(Copy)
        FrmMain = Nothing
        Dim Program As New Thread(AddressOf Main.Main)
        Program.SetApartmentState(ApartmentState.STA)
        Program.IsBackground = True
        Program.Start()

        Assert.True(SpinWait.SpinUntil(Function() FrmMain IsNot Nothing AndAlso Song(FrmMain) <> 0, 10000))
        Assert.True(File.Exists(Copy))
        FrmMain.Invoke(New MethodInvoker(AddressOf FrmMain.Close))
        Assert.True(Program.Join(10000))
    End Sub

    <Fact()> _
    Public Sub NoMusicStopsAndUncheckedReloadsTheSong()
        Using Form As New Form_Main
            Form.Show()
            Dim First = Song(Form)
            Form.CheckBox1.Checked = True
            Assert.Equal(First, Song(Form))
            Form.CheckBox1.Checked = False
            Assert.NotEqual(0, Song(Form))
            Assert.NotEqual(First, Song(Form))
            Form.Close()
        End Using
    End Sub

    <Fact()> _
    Public Sub CloseFreesTheSongAndClosesTheSoundSystem()
        Using Form As New Form_Main
            Form.Show()
            Dim Handle = Song(Form)
            Form.Close()

            Assert.Equal(0, CInt(FMOD.FMUSIC_FreeSong(Handle)))
            ' Closed, the sound system loads nothing more.
            GetType(Form_Main).GetMethod("PlayMusic", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, Nothing)
            Assert.Equal(0, Song(Form))
        End Using
    End Sub

    <Fact()> _
    Public Sub RegisterAsksSystemDllWhichRefusesTheKey()
        FrmMain = New Form_Main
        FrmMain.Text_Name.Text = "Alice"
        FrmMain.Text_Key.Text = "1234-5678-9ABC"

        ' A failed registration or a missing key check would throw here.
        Assert.False(CheckLicense())
        Assert.True(GetType(Main).GetField("registered", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))
        FrmMain.Dispose()
    End Sub
End Class
