Option Strict On
Option Explicit On 

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Enum PlaySoundFlags As Integer
        Sync = &H0
        Async = &H1
        NoDefault = &H2
        [Loop] = &H8
        NoStop = &H10
    End Enum

    ''' <summary>
    ''' Without NoDefault, a missing file plays the system default sound instead.
    ''' </summary>
    Private Declare Function PlaySound Lib "WINMM.DLL" Alias "sndPlaySoundA" ( _
                        <MarshalAs(UnmanagedType.LPStr)> ByVal lpszSoundName As String, ByVal uFlags As Integer) As Integer

    ''' <summary>
    ''' Sync blocks the UI thread until the sound ends, so the cursor is reset only afterwards.
    ''' </summary>
    Private Sub cmdPlaySync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlaySync.Click
		' Cursor anpassen.
		Me.Cursor = Cursors.WaitCursor

		' Nur einmal abspielen (synchron).
		PlaySound("testsound.wav", PlaySoundFlags.Sync)

		' Cursor anpassen.
		Me.Cursor = Cursors.Default
	End Sub

    Private Sub cmdPlayAsync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlayAsync.Click
		' Cursor anpassen.
		Me.Cursor = Cursors.WaitCursor

		' Nur einmal abspielen (asynchron).
		PlaySound("testsound.wav", PlaySoundFlags.Async)

		' Cursor anpassen.
		Me.Cursor = Cursors.Default
	End Sub

    ''' <summary>
    ''' Loop only works together with Async, and the sound repeats until another PlaySound call
    ''' stops or replaces it.
    ''' </summary>
    Private Sub cmdPlayLoop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlayLoop.Click
		' Kontinuierliche Wiederholung starten.
		PlaySound("testsound.wav", PlaySoundFlags.Loop Or PlaySoundFlags.Async)
	End Sub

    ''' <summary>
    ''' Passing Nothing stops whatever sound is playing, including the loop started by cmdPlayLoop.
    ''' </summary>
    Private Sub cmdEndLoop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEndLoop.Click
		' Zuerst muss der Ton beendet werden.
		PlaySound(Nothing, PlaySoundFlags.Async)
	End Sub

End Class
