Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Reflection

Public Class Form_Main

    Private SongHandle As Integer
    Private SongBuff As IntPtr

    ''' <summary>
    ''' Any exception from the check is shown as an invalid key, the same as a false result.
    ''' </summary>
    Private Sub CMD_Reg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_Reg.Click
        Try
            If CheckLicense() Then
                MsgBox("Well done !! Now write the tutor !", MsgBoxStyle.Information)
            Else
                MsgBox("Invalid License Key", MsgBoxStyle.Critical)
            End If
        Catch ex As Exception
            MsgBox("Invalid License Key", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Form_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FMOD.Initialize()

        PlayMusic()

    End Sub

    Private Sub Form_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        FMOD.FMUSIC_FreeSong(SongHandle)

        If SongBuff <> IntPtr.Zero Then Marshal.FreeHGlobal(SongBuff)

        FMOD.FSOUND_Close()

    End Sub

    Private Sub PlayMusic()
        Dim Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream("CrackME.Stranger.xm")
        ' VB array bounds are inclusive, so a 100-byte resource gives Buff(0 To 99).
        Dim Buff(Stream.Length - 1) As Byte

        ' FMOD receives an unmanaged copy, which the garbage collector cannot move; it is freed
        ' with its song when the song is reloaded or the form closes.
        SongBuff = Marshal.AllocHGlobal(CInt(Stream.Length))
        Stream.Read(Buff, 0, Stream.Length)
        Stream.Close()
        Marshal.Copy(Buff, 0, SongBuff, Buff.Length)

        SongHandle = FMOD.FMUSIC_LoadSongEx(SongBuff, 0, Buff.Length, FMOD.FSOUND_MODES.FSOUND_LOADMEMORY Or FMOD.FSOUND_MODES.FSOUND_NORMAL, 0, 0)
        FMOD.FMUSIC_PlaySong(SongHandle)
        Buff = Nothing
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            FMOD.FMUSIC_StopSong(SongHandle)
        Else
            ' Unchecking frees the stopped song and its copy, then reloads the song from the
            ' resource and restarts it from the beginning.
            FMOD.FMUSIC_FreeSong(SongHandle)
            Marshal.FreeHGlobal(SongBuff)
            PlayMusic()
        End If
    End Sub
End Class
