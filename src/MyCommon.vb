' Plays the game's sound effects by key and saves or loads the current player's score. Com_Sound
' matches a K_Sound key to an embedded wav resource and plays it in the background.
' UserClassInfoPut and UserClassInfoGet pass the score to C_INIputgetSK.
Imports System.Media

Module MyCommon
    Public Const K_SoundExplode = "explode"
    Public Const K_Soundshoot = "shoot"
    '-----------------------------------------------
    'Summary: play a wav
    '-----------------------------------------------
    Public Sub Com_Sound(ByVal Wav As String)

        ' When sound is off, no key plays anything.
        If SoundFlag = False Then Exit Sub

        ' A key with no matching case plays nothing. Background play returns at once, and a new
        ' sound replaces one that is still playing.
        Select Case Wav

            Case K_SoundExplode
                My.Computer.Audio.Play _
                            (My.Resources.EXPLODE,  _
                             AudioPlayMode.Background)
            Case K_Soundbombdrop
                My.Computer.Audio.Play _
                            (My.Resources.Missile1,  _
                             AudioPlayMode.Background)
            Case K_Soundshoot
                My.Computer.Audio.Play _
                            (My.Resources.missile,  _
                             AudioPlayMode.Background)
            Case K_Soundlevelup
                My.Computer.Audio.Play _
                            (My.Resources.cached_awooga,  _
                             AudioPlayMode.Background)
            Case K_SoundFog
                My.Computer.Audio.Play _
                            (My.Resources.Fog,  _
                             AudioPlayMode.Background)
            Case K_SoundTrumpet
                My.Computer.Audio.Play _
                            (My.Resources.Trumpet1,  _
                             AudioPlayMode.Background)

        End Select
    End Sub

    '-----------------------------------------------------
    Public Const K_Soundbombdrop = "bombdrop"
    ''' <summary>
    ''' Com_Sound recognises exactly six keys: these four and the two declared above it.
    ''' </summary>
    Public Const K_Soundlevelup = "levelup"
    Public Const K_SoundFog = "fog"
    Public Const K_SoundTrumpet = "trumpet"

    Public Sub UserClassInfoPut()
        ' Nothing is saved when no player is selected.
        If User.UserNone() = True Then
            Exit Sub
        End If

        ' The score goes under section "<name> Game", key "Score"; for a player named Ann, the
        ' section is "Ann Game".
        C_INIputgetSK("put", UserName & " Game", "Score", UserScore, 0)

    End Sub

    Public Sub UserClassInfoGet()
        ' Unlike the put, this has no no-player check, so it reads whichever section UserName
        ' currently forms.
        C_INIputgetSK("get", UserName & " Game", "Score", UserScore, 0)
    End Sub

    '-------------------------------------------
    'Summary: Transfer - Remove  game information
    '-------------------------------------------

    Public Sub UserClassRemove()
        AniNon_GameRemove()
    End Sub

End Module
