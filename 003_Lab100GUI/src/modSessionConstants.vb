Option Strict Off
Option Explicit On

''' <summary>
''' Recording states and activity numbers that frmTMethod.SetSessionState works with.
''' </summary>
Module modSessionConstants

    ''' <summary>
    ''' Activity numbers (clsSession.ActivityType) with their own recording rules: the exam sections
    ''' record the students only (2010 AP exam, 2021 TEM4), Q&amp;A times its answers (2018), the pair
    ''' and group discussions connect a teacher pair by intercom (2009, 2004), and TEM8 (2022) keeps
    ''' its exam database.
    ''' </summary>
    Public Const SES_DEBATE As Integer = 2010
    Public Const SES_CATCH As Integer = 2021
    Public Const SES_QANDA As Integer = 2018
    Public Const SES_BROADCAST As Integer = 2004
    Public Const SES_MONITOR As Integer = 2009
    Public Const SES_DVA As Integer = 2022

    ''' <summary>
    ''' Track flags of sm_Set_Record_Options (OFF, ON, PAUSED) and the clsSession.ActivityState
    ''' values of a running activity: 1 and 3 record (with 25/26 they block the all-call), 2, 4 and
    ''' 6 switch student video off, 4 is the end, 25 the suspended activity.
    ''' </summary>
    Public Enum RecState As Integer
        OFF = 0
        [ON] = 1
        PAUSED = 2
        RECORDING = 3
        ENDED = 4
        QA_PAUSED = 6
        ON_MASTER_ONLY = 25
        ON_PAUSED = 26
    End Enum

    ''' <summary>
    ''' clsSession.MasterRecState codes ("R" recording, "P" paused).
    ''' </summary>
    Public Enum MasterRecState As Integer
        SESSION_ON = 1
        SESSION_PAUSED = 8
    End Enum

End Module
