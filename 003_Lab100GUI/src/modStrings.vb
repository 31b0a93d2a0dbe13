' Defines the program's shared text constants. A few are literal strings: the line-break helpers,
' a fatal message and the names of system components. Most are Short numeric identifiers that
' stand for texts not held in this module. These identifiers are grouped into ranges: menu items
' and general texts from 10500 to 10800, messages from 10801, error texts from 10901, activity
' method names from 11000, and further texts from 11101 up to 11365. There are also error codes in
' the 1001 and 2001 series, and activity numbers 1 to 20 for settings files. Nothing here
' executes; the only mutable members are ERR_FUNC, ERR_CANNOT_CONTINUE and METHOD_NAME_AP_EXAM,
' which are assignable fields rather than constants.
Option Strict Off
Option Explicit On
''' <summary>
''' Members of a VB module are shared and reachable by bare name anywhere in the project, so callers
''' write CRLF or TEXT_OK without a modStrings prefix; renaming or removing one breaks every caller
''' that uses that bare name.
''' </summary>
Module modStrings

    ''' <summary>
    ''' These two are plain public fields, not constants, so they hold Nothing until other code
    ''' assigns them at run time, and any later assignment replaces the value for every reader in
    ''' the program.
    ''' </summary>
    Public ERR_FUNC As String
    Public ERR_CANNOT_CONTINUE As String

    ''' <summary>
    ''' ControlChars.NewLine is the carriage-return plus line-feed pair, so CRLF is a two-character
    ''' break that can be placed inside message and label text.
    ''' </summary>
    Public Const CRLF As String = ControlChars.NewLine
    ''' <summary>
    ''' Two breaks in a row leave one empty line between paragraphs; FATAL_MESSAGE_1 uses this to
    ''' separate its two sentences.
    ''' </summary>
    Public Const CRLF2 As String = CRLF & CRLF

    ''' <summary>
    ''' This message is literal English fixed at compile time rather than a numeric identifier, so
    ''' it can be shown even when the language DLL it reports on is absent; the result is the first
    ''' sentence, one blank line, then the second sentence.
    ''' </summary>
    Public Const FATAL_MESSAGE_1 As String = "Language DLL is missing!" & CRLF2 & "Cannot continue."

    ' Strings used by modErrorCodes & modUtility & UFunction1
    Public Const TEXT_UI As String = "User Interface"
    ''' <summary>
    ''' These component names are literal strings, unlike the numeric TEXT_ identifiers further
    ''' down, so their wording is fixed here and does not change with any language setting.
    ''' </summary>
    Public Const TEXT_SM As String = "System Manager"
    Public Const TEXT_CU As String = "System Connection Unit"
    Public Const TEXT_MSUNIT As String = "Media Storage Unit"
    Public Const TEXT_TUAP As String = "Teacher User Audio Panel"
    Public Const TEXT_VD As String = "VD" 'Video Dist.

    ' Main Menu options
    Public Const MENU_ITEM_OPEN_SETTINGS As Short = 10500
    ''' <summary>
    ''' Menu item identifiers run consecutively from 10500 to 10505, and the general text block
    ''' starts immediately after at 10506, so a new menu item in this series cannot take 10506
    ''' without clashing with TEXT_COLON.
    ''' </summary>
    Public Const MENU_ITEM_SAVE_SETTINGS As Short = 10501
    Public Const MENU_ITEM_PROPERTIES As Short = 10502
    Public Const MENU_ITEM_EXIT As Short = 10503
    Public Const MENU_ITEM_NO_NAMES_DEFINED As Short = 10504
    Public Const MENU_ITEM_COPY_FILES As Short = 10505

    ''' <summary>
    ''' MENU_ITEM_SELF_ACCESS (10599) sits inside the general text range between TEXT_LOCK at 10598
    ''' and TEXT_LONG_DIST at 10600, and MENU_ITEM_SA_CALL (11174) sits between 11173 and 11175 in
    ''' the later text range; check both before reusing a number near them.
    ''' </summary>
    Public Const MENU_ITEM_SELF_ACCESS As Short = 10599
    Public Const MENU_ITEM_SA_CALL As Short = 11174

    ' Settings Form
    Public Const MENU_ITEM_SETTINGS As Short = 11279

    ' General texts
    Public Const TEXT_PAIR As Integer = 11316
    ''' <summary>
    ''' A Short holds at most 32767, so every identifier declared As Short must stay at or below
    ''' that or the declaration will not compile. TEXT_COLON stores a number that stands for the
    ''' colon text, not the character itself.
    ''' </summary>
    Public Const TEXT_COLON As Short = 10506 ' :
    Public Const TEXT_PERCENT As Short = 10507
    Public Const TEXT_ABSENTPRESENT As Short = 10508
    Public Const TEXT_ACCESS_HELP As Short = 10509
    Public Const TEXT_ACTIVITY As Short = 10510
    Public Const TEXT_ADD_ALL As Short = 10511
    Public Const TEXT_ADD_REMOVE As Short = 10512
    Public Const TEXT_ADJACENT As Short = 10513
    Public Const TEXT_ADVANCED As Short = 10514
    Public Const TEXT_ALLCALL As Short = 10515
    Public Const TEXT_ALLFILES As Short = 10516
    Public Const TEXT_ALL_REMAINING As Short = 10517
    Public Const TEXT_ANSWERS As Short = 10518
    Public Const TEXT_ANSWERING_TIME As Short = 10519
    Public Const TEXT_ATTENDANCE As Short = 10520
    Public Const TEXT_AUDIOFILES As Short = 10521
    Public Const TEXT_CANCEL As Short = 10522
    Public Const TEXT_CANNOT_CONTINUE As Short = 10523
    ''' <summary>
    ''' No constant in this module holds 10524, which lies between TEXT_CANNOT_CONTINUE and
    ''' TEXT_CLEAR. Similar unused values appear across the range, for example 10544, 10546 and
    ''' 10547 around TEXT_CONTINUE.
    ''' </summary>
    Public Const TEXT_CLEAR As Short = 10525
    Public Const TEXT_CLICK_TO_ALLOW As Short = 10526
    Public Const TEXT_CLICK_TO_DISALLOW As Short = 10527
    Public Const TEXT_CLICK_TO_CHANGE As Short = 10528
    Public Const TEXT_CLICK_TO_CLEAR_BM As Short = 10529
    Public Const TEXT_CLICK_TO_EDIT_NAME As Short = 10530
    Public Const TEXT_CLICK_TO_END As Short = 10531
    Public Const TEXT_CLICK_TO_END_ANSWERING As Short = 10532
    Public Const TEXT_CLICK_TO_MAKE_QUESTION As Short = 10533
    Public Const TEXT_CLICK_TO_MARK As Short = 10534
    Public Const TEXT_CLICK_TO_MARK_ABSENT As Short = 10535
    Public Const TEXT_CLICK_TO_MARK_PRESENT As Short = 10536
    Public Const TEXT_CLICK_TO_OPEN_MENU As Short = 10537
    Public Const TEXT_CLICK_TO_PAIR_GROUP As Short = 10538
    Public Const TEXT_CLICK_TO_SELECT As Short = 10539
    Public Const TEXT_CLICK_TO_START_ANSWERING As Short = 10540
    Public Const TEXT_CLICK_TO_START_ID_ENTERING As Short = 10541
    Public Const TEXT_CLOSE As Short = 10542
    Public Const TEXT_COLLECT As Short = 10543
    Public Const TEXT_CONTINUE As Short = 10545
    Public Const TEXT_CONTROLS As Short = 10548
    Public Const TEXT_COPYFILE As Short = 10549
    Public Const TEXT_COPYFILES As Short = 10550
    Public Const TEXT_COPYFILES_TOMSU As Short = 10551
    Public Const TEXT_COPYALL_SELECTED As Short = 10552
    Public Const TEXT_COPYING As Short = 10553
    Public Const TEXT_CORRECT As Short = 10554
    Public Const TEXT_CORRECT_ANSWER As Short = 10555
    Public Const TEXT_COUNT As Short = 10557
    Public Const TEXT_CREATE_SES As Short = 10558
    Public Const TEXT_CURRENT_SEATING_PLAN As Short = 10559
    Public Const TEXT_DATE As Short = 10560
    Public Const TEXT_DIVACEFILES As Short = 10562
    Public Const TEXT_DURATION As Short = 10563
    Public Const TEXT_EDIT As Short = 10564
    Public Const TEXT_EDITCLASS As Short = 10565
    Public Const TEXT_EDITNAME As Short = 10566
    Public Const TEXT_END As Short = 10567
    Public Const TEXT_EXAM As Short = 10569
    Public Const TEXT_EXIT_ACTIVITY As Short = 10570
    Public Const TEXT_ERROR As Short = 10571
    Public Const TEXT_FALSE As Short = 10572
    Public Const TEXT_FREE As Short = 10573
    Public Const TEXT_FIXED As Short = 10575
    Public Const TEXT_FILE As Short = 10576
    Public Const TEXT_FUNCTION As Short = 10578
    Public Const TEXT_GRAPH As Short = 10579
    Public Const TEXT_GROUP As Short = 10581
    Public Const TEXT_GROUPING As Short = 10582
    Public Const TEXT_GROUP_SIZE As Short = 10583
    Public Const TEXT_HELP As Short = 10584
    Public Const TEXT_ID_ENTER As Short = 10585
    Public Const TEXT_INTERCOM As Short = 10586
    Public Const TEXT_ID As Short = 10587
    Public Const TEXT_IS_ABSENT As Short = 10588
    Public Const TEXT_IS_ACTIVE As Short = 10589
    Public Const TEXT_IS_ALLREADYINSESSION As Short = 10590
    Public Const TEXT_IS_NOTINACTIVESESSION As Short = 10591
    Public Const TEXT_KEEP_EXISTING_PAIRS As Short = 10592
    Public Const TEXT_KEEP_EXISTING_GROUPS As Short = 10593
    Public Const TEXT_LEFT_CLICK As Short = 10594
    Public Const TEXT_LEFT_CLICK_LISTEN As Short = 10595
    Public Const TEXT_LEFT_CLICK_GROUP As Short = 10596
    Public Const TEXT_LEFT_CLICK_PAIR As Short = 10597
    Public Const TEXT_LOCK As Short = 10598
    Public Const TEXT_LONG_DIST As Short = 10600
    Public Const TEXT_MANUAL As Short = 10601
    Public Const TEXT_MAKE_PAIRS As Short = 10602
    Public Const TEXT_MAKE_GROUPS As Short = 10603
    Public Const TEXT_MASTER As Short = 10604
    Public Const TEXT_MEDIA_FILE As Short = 10606
    Public Const TEXT_MEDIA_FILES As Short = 10607
    Public Const TEXT_MENU As Short = 10608
    Public Const TEXT_MIDIFILES As Short = 10609
    Public Const TEXT_MINIMIZE As Short = 10610
    Public Const TEXT_MODE As Short = 10611
    Public Const TEXT_MOVIEFILES As Short = 10613
    Public Const TEXT_MSU As Short = 10614
    Public Const TEXT_MULTIPLE_CHOICE As Short = 10615
    Public Const TEXT_NA As Short = 10616
    Public Const TEXT_NAME As Short = 10617
    Public Const TEXT_NEWSESSION As Short = 10618
    Public Const TEXT_NO As Short = 10619
    ''' <summary>
    ''' TEXT_OK is 10621 and TEXT_OPEN_FILE is 10624, leaving 10620, 10622 and 10623 unassigned
    ''' here. The block is roughly in name order but has irregular gaps, so a text's position in the
    ''' list does not give its number; read the declared value.
    ''' </summary>
    Public Const TEXT_OK As Short = 10621
    Public Const TEXT_OPEN_FILE As Short = 10624
    Public Const TEXT_OPTIONS As Short = 10625
    Public Const TEXT_OVERWRITE As Short = 10626
    Public Const TEXT_PAIRING As Short = 10628
    Public Const TEXT_PAUSE As Short = 10631
    Public Const TEXT_PAUSED As Short = 10632
    Public Const TEXT_PROPERTIES As Short = 10633
    Public Const TEXT_QUESTION As Short = 10634
    Public Const TEXT_QUESTION_NUMBER As Short = 10635
    Public Const TEXT_RANDOM As Short = 10636
    Public Const TEXT_RANDOM_GROUPS As Short = 10637
    Public Const TEXT_RANDOM_PAIRS As Short = 10638
    Public Const TEXT_RECORD As Short = 10639
    Public Const TEXT_RECSTATUS As Short = 10640
    Public Const TEXT_RECORD_MASTER_TRACK As Short = 10641
    Public Const TEXT_RECORD_STUDENT_TRACK As Short = 10642
    Public Const TEXT_REMOVE As Short = 10643
    Public Const TEXT_REPLAY As Short = 10644
    Public Const TEXT_REPORT As Short = 10645
    Public Const TEXT_RETRIEVE As Short = 10646
    Public Const TEXT_SAMPLE As Short = 10647
    Public Const TEXT_SAVE As Short = 10648
    Public Const TEXT_SAVE_AS As Short = 10649
    Public Const TEXT_SAVE_SEATING_PLAN_AS As Short = 10650
    Public Const TEXT_SAVING As Short = 10651
    ''' <summary>
    ''' 10652 is skipped between TEXT_SAVING at 10651 and TEXT_SEATINGPLAN at 10653, which is
    ''' another unassigned value in this module.
    ''' </summary>
    Public Const TEXT_SEATINGPLAN As Short = 10653
    Public Const TEXT_SEC As Short = 10654
    Public Const TEXT_SELECTION_BY As Short = 10655
    Public Const TEXT_SET_DEFAULTS As Short = 10656
    Public Const TEXT_SELECT_ACTIVITY As Short = 10657
    Public Const TEXT_SELECT_AUDIOSOURCE As Short = 10658
    Public Const TEXT_SELECT_GROUPINGMETHOD As Short = 10660
    Public Const TEXT_SELECTLANGUAGE As Short = 10661
    Public Const TEXT_SELECT_PAIRINGMETHOD As Short = 10662
    Public Const TEXT_SELECT_STUDENT As Short = 10663
    Public Const TEXT_SELECT_MEDIAFILE As Short = 10664
    Public Const TEXT_SELECT_MEMBERS As Short = 10665
    Public Const TEXT_SESSION_CALL As Short = 10666
    Public Const TEXT_SESSION As Short = 10667
    Public Const TEXT_SESSION_HAS_TO As Short = 10668
    Public Const TEXT_REC_CONTROLS As Short = 10669
    Public Const TEXT_SIDETONE As Short = 10670
    Public Const TEXT_SOURCE_STUDENT As Short = 10671
    Public Const TEXT_SOURCE As Short = 10672
    Public Const TEXT_SP_NAME As Short = 10673
    Public Const TEXT_START As Short = 10674
    Public Const TEXT_START_AUTOMONITOR As Short = 10675
    Public Const TEXT_STARTED As Short = 10676
    Public Const TEXT_STEP_PERIOD As Short = 10678
    Public Const TEXT_STOP As Short = 10679
    Public Const TEXT_STOP_AUTOMONITOR As Short = 10680
    Public Const TEXT_STUDENT As Short = 10681
    Public Const TEXT_STUDENT_TRACKS As Short = 10683
    Public Const TEXT_TALK_ALL As Short = 10686
    Public Const TEXT_TALK_SESSION As Short = 10687
    Public Const TEXT_TEACHER_NAME_CLASS_ID As Short = 10689
    Public Const TEXT_TESTING_AUDIO As Short = 10690
    Public Const TEXT_TIME As Short = 10691
    Public Const TEXT_TOPATH As Short = 10692
    Public Const TEXT_TRACK As Short = 10693
    Public Const TEXT_TRUE As Short = 10694
    Public Const TEXT_TRUE_FALSE As Short = 10695
    Public Const TEXT_VERSION As Short = 10696
    Public Const TEXT_VIDEOFILES As Short = 10697
    Public Const TEXT_VIEW_RECSTATUS As Short = 10698
    Public Const TEXT_WAITING As Short = 10699
    Public Const TEXT_WINDOWSFILES As Short = 10700
    Public Const TEXT_WRONG As Short = 10701
    Public Const TEXT_YES As Short = 10702
    Public Const TEXT_CREATE_DIRECTORY As Short = 10703
    Public Const TEXT_RENAME_DIRECTORY As Short = 10704
    ''' <summary>
    ''' TEXT_RENAME_FILE at 10705 ends the name-ordered run. Values from 10706 onward follow the
    ''' grouped headings below rather than name order.
    ''' </summary>
    Public Const TEXT_RENAME_FILE As Short = 10705
    'Message String for Activity Reports
    Public Const TEXT_CORRECT_ANSWERS As Short = 10706
    ''' <summary>
    ''' The activity report texts take four consecutive values, from 10706 for TEXT_CORRECT_ANSWERS
    ''' to 10709 for TEXT_LOCK_MODE.
    ''' </summary>
    Public Const TEXT_STUDENT_NAME As Short = 10707
    Public Const TEXT_MASTER_TRACK As Short = 10708
    Public Const TEXT_LOCK_MODE As Short = 10709
    'Message String for Save error
    Public Const TEXT_SAVING_ERROR As Short = 10710
    Public Const TEXT_GIVE_FILENAME As Short = 10711
    Public Const TEXT_OUT_OF_ORDER As Short = 10712
    Public Const TEXT_DISCONNECTED As Short = 10713
    Public Const TEXT_ACTIVITY_OPTIONS As Short = 10714
    Public Const TEXT_QUIZ_REPORT As Short = 10715
    Public Const TEXT_CU_NOTRESPOND As Short = 10716
    Public Const TEXT_DELETE_FILE As Short = 10717
    Public Const TEXT_DELETE_DIRECTORY As Short = 10718
    Public Const TEXT_ABOUT As Short = 10719
    Public Const TEXT_MSU_ERROR As Short = 10720
    Public Const TEXT_MSU_WARNING As Short = 10721
    Public Const TEXT_WARNING As Short = 10722
    Public Const TEXT_UPONELEVEL As Short = 10723
    Public Const TEXT_BROWSE_LOCATION As Short = 10724
    Public Const TEXT_LOCATION As Short = 10725
    Public Const TEXT_FILES As Short = 10726
    Public Const TEXT_ATTENDANCE_REPORT As Short = 10727
    Public Const TEXT_FILELENGTH As Short = 10728
    Public Const TEXT_COLLECTFILES As Short = 10729
    Public Const TEXT_PRINT As Short = 10730
    Public Const TEXT_INCREASEFONT As Short = 10731
    Public Const TEXT_DECREASEFONT As Short = 10732
    Public Const TEXT_QUIZANSWER_TRUE As Short = 10733
    Public Const TEXT_QUIZANSWER_FALSE As Short = 10734
    Public Const TEXT_MINUTES As Short = 10735
    Public Const TEXT_LENGTHOFRECORDING As Short = 10736
    Public Const TEXT_PRESENT As Short = 10737
    Public Const TEXT_ABSENT As Short = 10738
    Public Const TEXT_MSUOPERATINGHOURS As Short = 10739
    Public Const TEXT_MSUPOWERON As Short = 10740
    Public Const TEXT_HOUR_ABBREVIATION As Short = 10741
    Public Const TEXT_ELICECONNECTEDTOMSU As Short = 10742
    Public Const TEXT_WHENEXITING As Short = 10743
    Public Const TEXT_SHUTDOWNSTUDPANELS As Short = 10744
    Public Const TEXT_LEAVESTUDPANELSON As Short = 10745
    Public Const TEXT_BROWSE As Short = 10746
    ''' <summary>
    ''' TEXT_BROWSE is 10746 and this constant is 10748, so 10747 is unassigned in this module.
    ''' </summary>
    Public Const TEXT_SELECT_STUDENT_TRACK_FOLDER As Short = 10748
    Public Const TEXT_SAVE_STUDENT_TRACK_FOLDER As Short = 10749
    Public Const TEXT_GIVE_FOLDERNAME As Short = 10750
    Public Const TEXT_COLLECTED_STUDENT_TRACKS_FOLDER_NAME_SAMPLE As Short = 10751
    Public Const TEXT_SAVE_SEATING_PLAN As Short = 10752
    Public Const TEXT_REMOVE_SEATING_PLAN As Short = 10753
    Public Const TEXT_REMOVE_SEATING_PLAN_FOLDER As Short = 10754
    Public Const TEXT_EMPTY_SEATING_PLAN_FOLDER As Short = 10755
    Public Const TEXT_CREATE_SEATING_PLAN_FOLDER As Short = 10756
    Public Const TEXT_SEATING_PLAN_FOLDER As Short = 10757
    Public Const TEXT_SEATING_PLAN_FOLDER_NAME_SAMPLE As Short = 10758
    Public Const TEXT_OPEN_SEATING_PLAN As Short = 10759
    Public Const TEXT_SEATING_PLAN_FILES As Short = 10760
    Public Const TEXT_NO_VIDEO As Short = 10761
    Public Const TEXT_REMOVE_DIRECTORY As Short = 10762
    Public Const TEXT_LICENSE_BUTTON As Short = 10763
    Public Const TEXT_LICENSE_WINDOW_TITLE As Short = 10764
    Public Const TEXT_LICENSE_WINDOW_PRODUCT As Short = 10765
    Public Const TEXT_LICENSE_WINDOW_USER As Short = 10766
    Public Const TEXT_LICENSE_WINDOW_KEY As Short = 10767
    Public Const TEXT_LICENSE_ERROR_WINDOW_TITLE As Short = 10768
    Public Const TEXT_LICENSE_ERROR_WINDOW_MESSAGE As Short = 10769
    Public Const TEXT_DEMAND_FILES As Short = 10770
    Public Const TEXT_SELECT_DEMAND_FILE As Short = 10771
    Public Const TEXT_DEMAND_REPORT As Short = 10772
    Public Const TEXT_SAVE_DEMAND_STATE As Short = 10773
    Public Const TEXT_OPEN_DEMAND_STATE As Short = 10774
    Public Const TEXT_DEMAND_REPORT_USAGE As Short = 10775
    Public Const TEXT_WEBSITE_BUTTON As Short = 10776
    Public Const TEXT_USER_COMMUNITY_BUTTON As Short = 10777
    Public Const TEXT_COLLECTING As Short = 10778
    ' Texts used in student grade form
    Public Const TEXT_GRADE As Short = 10779
    Public Const TEXT_GRADING As Short = 10780
    ''' <summary>
    ''' The pass and fail labels take adjacent values 10781 and 10782, separate from the scale names
    ''' TEXT_STUDENT_GRADE_SCALE_PASS_FAIL (10795) and TEXT_STUDENT_GRADE_SCALE_AF (10794) further
    ''' down.
    ''' </summary>
    Public Const TEXT_GRADE_LABEL_PASS As Short = 10781
    Public Const TEXT_GRADE_LABEL_FAIL As Short = 10782
    Public Const TEXT_GRADING_REPORT_NOT_GRADED As Short = 10783
    Public Const TEXT_GRADING_REPORT_ABSENT As Short = 10784
    Public Const TEXT_GRADING_REPORT As Short = 10785
    Public Const TEXT_GRADE_STATUSBAR_TEXT As Short = 10786
    Public Const TEXT_GRADE_NO_STUDENT As Short = 10787
    ' Texts used in student grade scale form
    Public Const TEXT_GRADE_TAB_ALL As Short = 10788
    Public Const TEXT_GRADE_TAB_STUDENT As Short = 10789
    Public Const TEXT_GRADE_SELECT_SCALE As Short = 10790
    Public Const TEXT_GRADE_STUDENT_ORDER As Short = 10791
    Public Const TEXT_GRADE_STUDENT_ORDER_ALPHA As Short = 10792
    Public Const TEXT_GRADE_STUDENT_ORDER_NUM As Short = 10793
    Public Const TEXT_STUDENT_GRADE_SCALE_AF As Short = 10794
    Public Const TEXT_STUDENT_GRADE_SCALE_PASS_FAIL As Short = 10795
    Public Const TEXT_STUDENT_LOGIN As Short = 10796
    Public Const TEXT_STUDENT_LOGIN_ON As Short = 10797
    Public Const TEXT_STUDENT_LOGIN_OFF As Short = 10798
    Public Const TEXT_GRADING_SAVE_DIALOG_TITLE As Short = 10799
    ''' <summary>
    ''' 10800 is the last value of the first text range; the next number, 10801, belongs to
    ''' MESSAGE_1, so this range has no room to grow.
    ''' </summary>
    Public Const TEXT_GRADING_SAVE_DIALOG_MESAGE As Short = 10800
    ''' <summary>
    ''' Text identifiers resume at 11101, past the MESSAGE_ (from 10801), ERROR_TEXT_ (from 10901)
    ''' and METHOD_NAME_ (from 11000) blocks declared further down; no constant in this module uses
    ''' any value from 11020 to 11100.
    ''' </summary>
    Public Const TEXT_ENTER_GRADING_TOOLTIP As Short = 11101
    Public Const TEXT_ENTER_GRADING_ERROR_TITLE As Short = 11102
    Public Const TEXT_ENTER_GRADING_ERROR_MESSAGE As Short = 11103
    Public Const TEXT_GRADE_SCALE_ADD As Short = 11104
    Public Const TEXT_GRADE_SCALE_REMOVE As Short = 11105
    Public Const TEXT_GRADE_SCALE_MODIFY As Short = 11106
    Public Const TEXT_GRADE_SCALE_TITLE_ADD As Short = 11107
    Public Const TEXT_GRADE_SCALE_TITLE_REMOVE As Short = 11108
    Public Const TEXT_GRADE_SCALE_TITLE_MODIFY As Short = 11109
    Public Const TEXT_GRADE_SCALE_LABEL As Short = 11110
    Public Const TEXT_GRADE_SCALE_INSTRUCTION As Short = 11111
    Public Const TEXT_STUDENT_LOGIN_WARNING_TITLE As Short = 11112
    Public Const TEXT_STUDENT_LOGIN_WARNING_MESSAGE As Short = 11113
    Public Const TEXT_COMMENT As Short = 11114
    ' Texts used in STS
    Public Const TEXT_SELECT_INTERPRETER As Short = 11115
    Public Const TEXT_FLOOR_AUDIO As Short = 11116
    Public Const TEXT_OBSERVER As Short = 11117
    Public Const TEXT_DELEGATE As Short = 11118
    Public Const TEXT_STS_REPORT As Short = 11119
    'Background Collection
    Public Const TEXT_BACKGROUND_COLLECT As Short = 11120
    Public Const TEXT_RESET_WIN_POS As Short = 11121
    Public Const TEXT_SAVE_DEF_SES As Short = 11122
    Public Const TEXT_BACKGROUND_COLLECTION As Short = 11126
    ''' <summary>
    ''' TEXT_SAVE_DEF_SES is 11122 and TEXT_BACKGROUND_COLLECTION is 11126, so 11123 to 11125 are
    ''' unassigned; TEXT_DEF_SES continues at 11127.
    ''' </summary>
    Public Const TEXT_DEF_SES As Short = 11127
    Public Const TEXT_ENABLE As Short = 11128
    Public Const TEXT_DISABLE As Short = 11129
    Public Const TEXT_ABORT As Short = 11130
    ' ELICE 3 strings
    Public Const TEXT_CLEAR_ALL As Short = 11131
    'Talk to one student
    Public Const TEXT_STUDENT_CALL As Short = 11132
    'Quiz Discussion
    Public Const TEXT_PRIVATE_DISCUSSION As Short = 11133
    'MSU capacities
    Public Const TEXT_MSU_TOTAL_CAPACITY As Short = 11134
    Public Const TEXT_MSU_FREE_CAPACITY As Short = 11135
    'Encrypting Tool (supposed to be Replication tool)
    Public Const TEXT_CONVERT As Short = 11136
    Public Const TEXT_SELECT_REPLICATION_FOLDER As Short = 11137
    Public Const TEXT_SELECT_QUIZ_FOLDER As Short = 11138
    ''' <summary>
    ''' TEXT_TEACHER_CALL_ORDER is 11139 and the quiz texts below begin at 11141, so 11140 is
    ''' unassigned in this module.
    ''' </summary>
    Public Const TEXT_TEACHER_CALL_ORDER As Short = 11139
    'Quiz changes
    Public Const TEXT_QUIZ_FILES As Short = 11141
    Public Const TEXT_ANSWER As Short = 11142
    Public Const TEXT_OPEN_QUIZ_FILE As Short = 11143
    Public Const TEXT_SAVE_QUIZ_FILE As Short = 11144
    Public Const TEXT_OPEN_QUIZ As Short = 11145
    Public Const TEXT_SAVE_QUIZ As Short = 11146
    'replication tool new title
    Public Const TEXT_REPLICATE_WINDOW_TITLE As Short = 11147
    Public Const TEXT_SEATING_PLAN_REPORT As Short = 11148
    Public Const TEXT_SEATING_PLAN_REPORT2 As Short = 11149
    Public Const TEXT_CLASSROOM_LAYOUT As Short = 11150
    Public Const TEXT_STUDENT_NAMES As Short = 11151
    Public Const TEXT_NAMES As Short = 11152
    Public Const TEXT_YOUR_ANSWER As Short = 11153
    Public Const TEXT_TOTAL_QUESTIONS As Short = 11154
    ' MSU
    Public Const TEXT_COMPARING_FOLDERS As Short = 11155
    Public Const TEXT_UPDATING_FILE As Short = 11156
    Public Const TEXT_DELETING_FILE As Short = 11157
    Public Const TEXT_COPYING_FILE As Short = 11158
    Public Const TEXT_WMA_FILE_WARNING_TITLE As Short = 11159
    Public Const TEXT_WMA_FILE_WARNING_MESSAGE As Short = 11160
    ' more Virtual MSU messages
    Public Const TEXT_SAVE_BOOKMARK As Short = 11161
    Public Const TEXT_SUSPEND As Short = 11162
    Public Const TEXT_RESUME As Short = 11163
    Public Const TEXT_SELF_ACCESS As Short = 11164
    Public Const TEXT_SELF_ACCESS_SEND_FILES As Short = 11165
    Public Const TEXT_SELF_ACCESS_SELECT_FILES As Short = 11166
    Public Const TEXT_REMOVE_STUDENT As Short = 11167
    Public Const TEXT_MODEL_GROUP As Short = 11168
    Public Const TEXT_EXTENDING_TAPES As Short = 11169
    Public Const TEXT_TEACHER As Short = 11170
    Public Const TEXT_SELF_ACCESS_REPORT As Short = 11171
    Public Const TEXT_STS_INTRODUCTION As Short = 11172
    Public Const TEXT_DEFAULT_COLLECT_FILE_FORMAT As Short = 11173
    ''' <summary>
    ''' 11174, between TEXT_DEFAULT_COLLECT_FILE_FORMAT and this constant, is held by
    ''' MENU_ITEM_SA_CALL near the top of the module.
    ''' </summary>
    Public Const TEXT_MSU_SYNC As Short = 11175
    Public Const TEXT_MSU_SYNC_TITLE As Short = 11176
    Public Const TEXT_MSU_SYNC_CLOSE_WINDOW As Short = 11177
    ' mixer control (new in 10.2.1)
    Public Const TEXT_MIXER_CONTROL As Short = 11178
    ''' <summary>
    ''' 11179 is skipped between TEXT_MIXER_CONTROL at 11178 and TEXT_RESTORE at 11180.
    ''' </summary>
    Public Const TEXT_RESTORE As Short = 11180
    Public Const TEXT_MIX_TARGET As Short = 11181
    Public Const TEXT_MIX As Short = 11182
    ' Texts used in Sequence mode
    Public Const TEXT_SAVE_ONE_FILE As Int16 = 11183
    ''' <summary>
    ''' Int16 and Short are the same 16-bit type in VB, so constants declared either way are
    ''' interchangeable and share the same 32767 ceiling.
    ''' </summary>
    Public Const TEXT_DETAILED_FILENAMES As Int16 = 11184
    Public Const TEXT_FIXED_FILE_LENGTH As Int16 = 11185
    ' Gept texts (new in 10.2.4)
    Public Const TEXT_GEPT_CODE As Short = 11186
    ''' <summary>
    ''' The eight TEM4 texts are consecutive, so TEM4_n equals 11186 + n; for example, TEM4_5 is
    ''' 11186 + 5 = 11191.
    ''' </summary>
    Public Const TEXT_TEM4_1 As Short = 11187
    Public Const TEXT_TEM4_2 As Short = 11188
    Public Const TEXT_TEM4_3 As Short = 11189
    Public Const TEXT_TEM4_4 As Short = 11190
    Public Const TEXT_TEM4_5 As Short = 11191
    Public Const TEXT_TEM4_6 As Short = 11192
    Public Const TEXT_TEM4_7 As Short = 11193
    Public Const TEXT_TEM4_8 As Short = 11194
    Public Const TEXT_DELEGATES_ONE_FILE As Int16 = 11195

    ' Podcast 
    Public Const TEXT_ADD As Int16 = 11196
    ''' <summary>
    ''' The podcast texts run without a gap from TEXT_ADD at 11196 to TEXT_SELECT_MEDIA_PLAYER at
    ''' 11242, which is 11242 − 11196 + 1 = 47 constants.
    ''' </summary>
    Public Const TEXT_DELETE As Int16 = 11197
    Public Const TEXT_REMOTE_DIRECTORY As Int16 = 11198
    Public Const TEXT_PROTOCOL As Int16 = 11199
    Public Const TEXT_FTP_NOT_SECURE As Int16 = 11200
    Public Const TEXT_FTP_SECURE As Int16 = 11201
    Public Const TEXT_PODCAST_FEATURE As Int16 = 11202
    Public Const TEXT_SERVER_PORT As Int16 = 11203
    Public Const TEXT_LOGIN_NAME As Int16 = 11204
    ''' <summary>
    ''' Like its neighbours, this is a numeric text identifier for a label, not a stored password.
    ''' </summary>
    Public Const TEXT_PASSWORD As Int16 = 11205
    Public Const TEXT_RSS_FILE_NAME As Int16 = 11206
    Public Const TEXT_ADD_REMOTE_DIRECTORY As Int16 = 11207
    Public Const TEXT_INERNET_SUBFOLDER As Int16 = 11208
    Public Const TEXT_DELEGATES As Int16 = 11209
    Public Const TEXT_DESCRIPTION As Int16 = 11210
    Public Const TEXT_MODIFY_REMOTE_DIRECTORY As Int16 = 11211
    Public Const TEXT_PODCAST_MANAGER As Int16 = 11212
    Public Const TEXT_CREATE_NEW_RSS As Int16 = 11213
    Public Const TEXT_COPYRIGHT As Int16 = 11214
    Public Const TEXT_TTL As Int16 = 11215
    Public Const TEXT_TITLE As Int16 = 11216
    Public Const TEXT_LANGUAGE As Int16 = 11217
    Public Const TEXT_MISSING_COPYRIGHT As Int16 = 11218
    Public Const TEXT_MISSING_DESCRIPTION As Int16 = 11219
    Public Const TEXT_MISSING_TITLE As Int16 = 11220
    Public Const TEXT_MISSING_TTL As Int16 = 11221
    Public Const TEXT_RSS_FEED_INFO As Int16 = 11222
    Public Const TEXT_PODCAST_FILE_NAME As Int16 = 11223
    Public Const TEXT_MISSING_FILE_NAME As Int16 = 11224
    Public Const TEXT_FILE_NOT_EXISTS As Int16 = 11225
    Public Const TEXT_PODCAST_DONE As Int16 = 11226
    Public Const TEXT_PODCAST_FILE As Int16 = 11227
    Public Const TEXT_REMOVE_PODCAST_FILE As Int16 = 11228
    Public Const TEXT_REFRESH As Int16 = 11229
    Public Const TEXT_NEW_RSS As Int16 = 11230
    Public Const TEXT_DONE As Int16 = 11231
    Public Const TEXT_PODCASTING As Int16 = 11232
    Public Const TEXT_COPYING_PODCAST As Int16 = 11233
    Public Const TEXT_XML_SAVE_ERROR As Int16 = 11234
    Public Const TEXT_FTP_CONN_ERROR As Int16 = 11235
    Public Const TEXT_UPLOAD_ERROR As Int16 = 11236
    Public Const TEXT_SESSION_ERROR As Int16 = 11237
    Public Const TEXT_MISSING_RSS_ERROR As Int16 = 11238
    Public Const TEXT_PODCAST_MASTER As Int16 = 11239
    Public Const TEXT_PODCAST As Int16 = 11240
    Public Const TEXT_PODCAST_OPTIONS As Int16 = 11241
    Public Const TEXT_SELECT_MEDIA_PLAYER As Int16 = 11242

    ''' <summary>
    ''' The declarations go back to Short here after the Int16 podcast block; because both are the
    ''' same type, the change has no effect on callers.
    ''' </summary>
    Public Const TEXT_EXIT_SESSION_Q As Short = 11243
    Public Const TEXT_HELPMENU_MANUAL As Short = 11244
    Public Const TEXT_HELPMENU_WEBHELP As Short = 11245
    Public Const TEXT_HELPMENU_KBASE As Short = 11246
    '  Settings form
    Public Const TEXT_DEFAULT_SEATING_PLAN As Short = 11247
    Public Const TEXT_SELECT_SEATING_PLAN As Short = 11248

    Public Const TEXT_TEACHER_DELETED As Short = 11249
    Public Const TEXT_TEACHER_EXISTS As Short = 11250
    Public Const TEXT_INCORRECT_PWD As Short = 11251
    Public Const TEXT_WELCOME As Short = 11252
    Public Const TEXT_SELECT_TEACHER As Short = 11253
    Public Const TEXT_CREATE_TEACHER As Short = 11254
    Public Const TEXT_DELETE_TEACHER As Short = 11255
    Public Const TEXT_ASK_DELETE_TEACHER As Short = 11256
    Public Const TEXT_TEACHER_PASSWORD As Short = 11257
    Public Const TEXT_INPUT_PWD As Short = 11258
    Public Const TEXT_ADMIN_PASSWORD As Short = 11259
    Public Const TEXT_SET As Short = 11260
    Public Const TEXT_TEACHER_LOGIN As Short = 11261
    Public Const TEXT_NEW_PWD As Short = 11262
    Public Const TEXT_NEW_PWD_AGAIN As Short = 11263
    Public Const TEXT_MSG_COLLECT_1 As Short = 11264
    Public Const TEXT_MSG_COLLECT_2 As Short = 11265
    ''' <summary>
    ''' This one is declared Int16 among Short neighbours, which is the same type, so it behaves
    ''' exactly like the others.
    ''' </summary>
    Public Const TEXT_MSG_PWD_NOT_MATCH As Int16 = 11266

    Public Const TEXT_CD_TRACK As Short = 11267
    Public Const TEXT_CD_TRACK_LENGTH As Short = 11268
    Public Const TEXT_CD_POSITION As Short = 11269
    Public Const TEXT_DEFAULT As Short = 11270
    Public Const TEXT_ADV As Short = 11271
    Public Const TEXT_MP3_COLL_QUALITY As Short = 11272
    Public Const TEXT_MP3_COLL_F As Short = 11273
    Public Const TEXT_MP3_COLL_S As Short = 11274
    Public Const TEXT_MP3_COLL_Q As Short = 11275
    Public Const TEXT_MSG_SELECT_SP_FOLDER As Short = 11276
    Public Const TEXT_BACKGROUND_COLLECTION_CANCELLED As Short = 11277

    ''' <summary>
    ''' 11278 is followed by MENU_ITEM_SETTINGS at 11279, declared near the top under the Settings
    ''' Form heading, and then by MESSAGE_66 and MESSAGE_67.
    ''' </summary>
    Public Const TEXT_BACKGROUND_COLLECTION_DONE As Short = 11278
    ''' <summary>
    ''' MESSAGE_66 and MESSAGE_67 are 11280 and 11281, not 10866 and 10867 as the MESSAGE_n = 10800
    ''' + n rule of the series below would give, so message numbers cannot be computed from the
    ''' suffix across the whole set.
    ''' </summary>
    Public Const MESSAGE_66 As Short = 11280
    Public Const MESSAGE_67 As Short = 11281
    Public Const TEXT_CD_PLAYER As Short = 11282
    Public Const TEXT_KNOWLEDGE_BASE As Short = 11283
    Public Const TEXT_WEB_HELP As Short = 11284
    Public Const TEXT_OPEN_SELF_ACCESS_FILE As Short = 11285
    Public Const TEXT_SAVE_SELF_ACCESS_FILE As Short = 11286
    Public Const TEXT_SWITCH_USER As Short = 11287
    Public Const TEXT_GROUP_INFO As Short = 11288
    Public Const TEXT_PAIR_INFO As Short = 11289
    Public Const TEXT_TEACHER_NAME As Short = 11290
    Public Const TEXT_TEACHER_NEW As Short = 11291
    Public Const TEXT_AUTO_FOLDER_CREATE As Short = 11292
    Public Const TEXT_DELETE_ORIG_WAV As Short = 11293
    Public Const TEXT_PODCAST_HTTP_ADDR As Short = 11294
    Public Const TEXT_PODCAST_HTTP_ADDR_EXAMPLE As Short = 11295
    Public Const TEXT_PODCAST_FTP_FOLDER As Short = 11296
    Public Const TEXT_PODCAST_FTP_FOLDER_EXAMPLE As Short = 11297
    ' Gept texts (new in 10.2.4)
    Public Const TEXT_LOAD As Short = 11298
    Public Const TEXT_HELPMENU_THELANGUAGEPOINT As Short = 11299
    ' Gept texts (new in 10.2.5)
    Public Const TEXT_COLLECT_USB As Short = 11300
    Public Const TEXT_UNI As Short = 11301
    Public Const TEXT_UNI_INFO As Short = 11302
    Public Const TEXT_EXAM_NO As Short = 11303
    ''' <summary>
    ''' The TEM8 section texts take five consecutive values, from 11304 to 11308, declared in the
    ''' order LIST1, REC1, LIST2, REC2, COMMENT.
    ''' </summary>
    Public Const TEXT_TEM8_SECTION_LIST1 As Short = 11304
    Public Const TEXT_TEM8_SECTION_REC1 As Short = 11305
    Public Const TEXT_TEM8_SECTION_LIST2 As Short = 11306
    Public Const TEXT_TEM8_SECTION_REC2 As Short = 11307
    Public Const TEXT_TEM8_SECTION_COMMENT As Short = 11308

    Public Const TEXT_COPY_ONE_FILE As Short = 11309
    Public Const TEXT_COPY_ONE_FILE_TOOLTIPTEXT As Short = 11310
    Public Const TEXT_COPY_SEP_FILE As Short = 11311
    Public Const TEXT_COPY_SEP_FILE_TOOLTIPTEXT As Short = 11312
    Public Const TEXT_GENDER_MISSING As Short = 11313
    'WavePosition filename.
    Public Const TEXT_CD_RIP_FILENAME As Short = 11314
    Public Const TEXT_CD_RIP_FILENAME_PREFIX As Short = 11315

    Public Const TEXT_PC_CONTROL As Short = 11316
    Public Const TEXT_SCREENTOSTUDENTS As Short = 11317
    Public Const TEXT_AUTOSCAN As Short = 11318
    Public Const TEXT_THUMBNAILS As Short = 11319
    Public Const TEXT_MODELSTUDENT As Short = 11320
    Public Const TEXT_VIEWSTUDENT As Short = 11321
    Public Const TEXT_LOCKSTUDENTS As Short = 11322
    Public Const TEXT_SENDDOCUMENT As Short = 11323
    Public Const TEXT_MESSAGING As Short = 11324
    Public Const TEXT_FILEAREA As Short = 11325
    Public Const TEXT_SCREEN_EXIT As Short = 11326
    Public Const TEXT_NO_CD_SOURCE_OK As Short = 11327
    Public Const TEXT_NO_AUDIO_SOURCE_OK As Short = 11328
    Public Const TEXT_APP_IN_DEMO_MODE As Short = 11329
    Public Const TEXT_APP_CONFIG_IN_DEMO As Short = 11330
    Public Const TEXT_USE_CONFIG As Short = 11331
    Public Const TEXT_NO_VALID_LIC As Short = 11332
    Public Const TEXT_ADDING_LICENSES As Short = 11333
    Public Const TEXT_REQUESTING_LICENSE As Short = 11334
    Public Const TEXT_ACTIVITY_PAUSED As Short = 11335
    Public Const TEXT_CD_REMOVED As Short = 11336
    Public Const TEXT_CD_REMOVED_UNEXPECTLY As Short = 11337
    Public Const TEXT_LANGUAGEPOINT As Short = 11338
    Public Const TEXT_FILE_SAVED As Short = 11339
    Public Const TEXT_CREATING_REPORT As Short = 11340
    Public Const TEXT_NO_SELECTED_SAFILES As Short = 11341
    Public Const TEXT_CONT_ANYWAY As Short = 11342
    Public Const TEXT_SALIST_SENT As Short = 11343
    Public Const TEXT_DISPLAY_TEXTSIZE_ERR As Short = 11344
    Public Const TEXT_DISPLAY_TEXTSIZE_ERRTITLE As Short = 11345
    Public Const TEXT_OPENING_FILEDIALOG As Short = 11346
    Public Const TEXT_NEW_FOLDER As Short = 11347
    Public Const TEXT_OPENING_MSU_WINDOW As Short = 11348
    Public Const TEXT_USER_GUIDE As Short = 11349
    Public Const TEXT_MULTIMSU_GUIDE As Short = 11350
    Public Const TEXT_STS_GUIDE As Short = 11351
    Public Const TEXT_CLASSROOM_MANAGEMENT As Short = 11352
    Public Const TEXT_RESET_UAP_ID As Short = 11353
    Public Const TEXT_FREEZE_STUDENT As Short = 11354
    Public Const TEXT_DISCONNECT As Short = 11355
    Public Const TEXT_MENU_ALLOW_PC_STUDENTS As Short = 11356
    Public Const TEXT_SCREEN_VIEW_STUDENT As Short = 11357
    Public Const TEXT_SCREEN_VIEW_MODEL_STUDENT As Short = 11358
    Public Const TEXT_SCREEN_AUTOSCAN As Short = 11359
    Public Const TEXT_SCREEN_VIEW_AUTOSCAN_STUDENT As Short = 11360
    Public Const TEXT_NOT_PC_STUDENT As Short = 11361
    Public Const TEXT_SCREEN_SELECT_MODEL As Short = 11362
    Public Const TEXT_SCREEN_SELECT_VIEW As Short = 11363
    Public Const TEXT_FILEMANAGEMENT As Short = 11364
    ''' <summary>
    ''' 11365 is the highest numeric identifier in the module, so a new text appended after it can
    ''' take 11366 without colliding with any value declared here.
    ''' </summary>
    Public Const TEXT_APEXAM_CODE As Short = 11365

    ''' <summary>
    ''' In this series, MESSAGE_n equals 10800 + n; for example, MESSAGE_42 is 10842. Use the
    ''' declared value, not the formula, for MESSAGE_66 and MESSAGE_67 above.
    ''' </summary>
    Public Const MESSAGE_1 As Short = 10801
    Public Const MESSAGE_2 As Short = 10802
    Public Const MESSAGE_3 As Short = 10803
    Public Const MESSAGE_4 As Short = 10804
    Public Const MESSAGE_5 As Short = 10805
    Public Const MESSAGE_6 As Short = 10806
    Public Const MESSAGE_7 As Short = 10807
    Public Const MESSAGE_8 As Short = 10808
    ''' <summary>
    ''' There is no MESSAGE_9, so 10809 is unassigned. Suffixes 18, 23 and 25 are missing in the
    ''' same way below, leaving 10818, 10823 and 10825 unassigned.
    ''' </summary>
    Public Const MESSAGE_10 As Short = 10810
    Public Const MESSAGE_11 As Short = 10811
    Public Const MESSAGE_12 As Short = 10812
    Public Const MESSAGE_13 As Short = 10813
    Public Const MESSAGE_14 As Short = 10814
    Public Const MESSAGE_15 As Short = 10815
    Public Const MESSAGE_16 As Short = 10816
    Public Const MESSAGE_17 As Short = 10817
    ''' <summary>
    ''' MESSAGE_19 follows MESSAGE_17 directly because no MESSAGE_18 is declared.
    ''' </summary>
    Public Const MESSAGE_19 As Short = 10819
    Public Const MESSAGE_20 As Short = 10820
    Public Const MESSAGE_21 As Short = 10821
    Public Const MESSAGE_22 As Short = 10822
    ''' <summary>
    ''' MESSAGE_24 and MESSAGE_26 keep the 10800 + n rule even though MESSAGE_23 and MESSAGE_25 are
    ''' absent, so their values are 10824 and 10826.
    ''' </summary>
    Public Const MESSAGE_24 As Short = 10824
    Public Const MESSAGE_26 As Short = 10826
    Public Const MESSAGE_27 As Short = 10827
    Public Const MESSAGE_28 As Short = 10828
    Public Const MESSAGE_29 As Short = 10829
    Public Const MESSAGE_30 As Short = 10830
    Public Const MESSAGE_31 As Short = 10831
    Public Const MESSAGE_32 As Short = 10832
    Public Const MESSAGE_33 As Short = 10833
    Public Const MESSAGE_34 As Short = 10834
    Public Const MESSAGE_35 As Short = 10835
    Public Const MESSAGE_36 As Short = 10836
    Public Const MESSAGE_37 As Short = 10837
    Public Const MESSAGE_38 As Short = 10838
    Public Const MESSAGE_39 As Short = 10839
    Public Const MESSAGE_40 As Short = 10840
    Public Const MESSAGE_41 As Short = 10841
    Public Const MESSAGE_42 As Short = 10842
    Public Const MESSAGE_43 As Short = 10843
    Public Const MESSAGE_44 As Short = 10844
    Public Const MESSAGE_45 As Short = 10845
    Public Const MESSAGE_46 As Short = 10846
    Public Const MESSAGE_47 As Short = 10847
    Public Const MESSAGE_48 As Short = 10848
    Public Const MESSAGE_49 As Short = 10849
    Public Const MESSAGE_50 As Short = 10850
    Public Const MESSAGE_51 As Short = 10851
    Public Const MESSAGE_52 As Short = 10852
    Public Const MESSAGE_53 As Short = 10853
    Public Const MESSAGE_54 As Short = 10854
    Public Const MESSAGE_55 As Short = 10855
    Public Const MESSAGE_56 As Short = 10856
    Public Const MESSAGE_57 As Short = 10857
    Public Const MESSAGE_58 As Short = 10858
    Public Const MESSAGE_59 As Short = 10859
    Public Const MESSAGE_60 As Short = 10860
    Public Const MESSAGE_61 As Short = 10861
    Public Const MESSAGE_62 As Short = 10862
    Public Const MESSAGE_63 As Short = 10863
    Public Const MESSAGE_64 As Short = 10864
    ''' <summary>
    ''' MESSAGE_65 at 10865 is the last member that follows the 10800 + n rule; the next message
    ''' constants, 66 and 67, sit at 11280 and 11281.
    ''' </summary>
    Public Const MESSAGE_65 As Short = 10865

    ''' <summary>
    ''' ERROR_TEXT_n equals 10900 + n for n from 1 to 19 with no gaps; for example, ERROR_TEXT_7 is
    ''' 10907.
    ''' </summary>
    Public Const ERROR_TEXT_1 As Short = 10901
    Public Const ERROR_TEXT_2 As Short = 10902
    Public Const ERROR_TEXT_3 As Short = 10903
    Public Const ERROR_TEXT_4 As Short = 10904
    Public Const ERROR_TEXT_5 As Short = 10905
    Public Const ERROR_TEXT_6 As Short = 10906
    Public Const ERROR_TEXT_7 As Short = 10907
    Public Const ERROR_TEXT_8 As Short = 10908
    Public Const ERROR_TEXT_9 As Short = 10909
    Public Const ERROR_TEXT_10 As Short = 10910
    Public Const ERROR_TEXT_11 As Short = 10911
    Public Const ERROR_TEXT_12 As Short = 10912
    Public Const ERROR_TEXT_13 As Short = 10913
    Public Const ERROR_TEXT_14 As Short = 10914
    Public Const ERROR_TEXT_15 As Short = 10915
    Public Const ERROR_TEXT_16 As Short = 10916
    Public Const ERROR_TEXT_17 As Short = 10917
    Public Const ERROR_TEXT_18 As Short = 10918
    Public Const ERROR_TEXT_19 As Short = 10919

    ''' <summary>
    ''' In this series and the 2000 series below, each value equals its own suffix, for example
    ''' ERROR_TEXT_1003 = 1003. These values lie far below every 10500-and-up text identifier, so
    ''' the two groups cannot overlap.
    ''' </summary>
    Public Const ERROR_TEXT_1001 As Short = 1001
    Public Const ERROR_TEXT_1002 As Short = 1002
    Public Const ERROR_TEXT_1003 As Short = 1003
    Public Const ERROR_TEXT_1004 As Short = 1004
    Public Const ERROR_TEXT_1005 As Short = 1005
    Public Const ERROR_TEXT_1006 As Short = 1006

    ''' <summary>
    ''' The 2000-series error constants run from 2001 to 2007 here, again with each value equal to
    ''' its suffix.
    ''' </summary>
    Public Const ERROR_TEXT_2001 As Short = 2001
    Public Const ERROR_TEXT_2002 As Short = 2002
    Public Const ERROR_TEXT_2003 As Short = 2003
    Public Const ERROR_TEXT_2004 As Short = 2004
    Public Const ERROR_TEXT_2005 As Short = 2005
    Public Const ERROR_TEXT_2006 As Short = 2006
    Public Const ERROR_TEXT_2007 As Short = 2007

    ''' <summary>
    ''' This group continues the same series with 2008 to 2012 and no gap; only a blank line
    ''' separates it from 2001 to 2007.
    ''' </summary>
    Public Const ERROR_TEXT_2008 As Short = 2008
    Public Const ERROR_TEXT_2009 As Short = 2009
    Public Const ERROR_TEXT_2010 As Short = 2010
    Public Const ERROR_TEXT_2011 As Short = 2011
    Public Const ERROR_TEXT_2012 As Short = 2012

    ' Following Consts are used by student_button class to 
    ' manage method names. When new names are needed, the constants
    ' should be taken from here otherwise some old features might
    ' not compile and the old method names might interfere with the
    ' implementation of new features using new method names.
    Public METHOD_NAME_AP_EXAM As String = "AP Exam"

    ' ACTIVITY NAMES
    Public Const METHOD_NAME_LISTENING_COMPREHENSION As Short = 11000
    ''' <summary>
    ''' The method name identifiers are Short values from 11000 to 11019. Each one pairs by suffix
    ''' with an ACT_NAME_ constant further down, for example METHOD_NAME_READ_ALOUD (11002) with
    ''' ACT_NAME_READ_ALOUD (4).
    ''' </summary>
    Public Const METHOD_NAME_MODEL_IMITATION As Short = 11001
    Public Const METHOD_NAME_READ_ALOUD As Short = 11002
    Public Const METHOD_NAME_PHONE_CONVERSATION As Short = 11003
    Public Const METHOD_NAME_GROUP_DISCUSSION As Short = 11004
    Public Const METHOD_NAME_SIMULTANEOUS_INTERPRETING As Short = 11005
    Public Const METHOD_NAME_CONSECUTIVE_INTERPRETING As Short = 11006
    Public Const METHOD_NAME_PAIR_DISCUSSION As Short = 11007
    ''' <summary>
    ''' No constant in this module uses 11008, which lies between METHOD_NAME_PAIR_DISCUSSION at
    ''' 11007 and this one at 11009.
    ''' </summary>
    Public Const METHOD_NAME_RECORDED_RESPONSE As Short = 11009
    Public Const METHOD_NAME_QUIZ_TEST As Short = 11010
    Public Const METHOD_NAME_LIBRARY_MODE As Short = 11011
    Public Const METHOD_NAME_AUDIO_ON_DEMAND As Short = 11012
    Public Const METHOD_NAME_STS As Short = 11013
    Public Const METHOD_NAME_STS_EXAM As Short = 11014
    Public Const METHOD_NAME_Q_A As Short = 11015
    ''' <summary>
    ''' Unlike its Short neighbours, this is a literal String constant, so it gives the name text
    ''' directly rather than a number. Code that handles the METHOD_NAME_ values as numbers cannot
    ''' treat this one the same way.
    ''' </summary>
    Public Const METHOD_NAME_YKI_TEST As String = "YKI Testi"
    ''' <summary>
    ''' No Short method name uses 11016, between METHOD_NAME_Q_A at 11015 and this one at 11017.
    ''' </summary>
    Public Const METHOD_NAME_GEPT As Short = 11017
    ' TEM 4
    Public Const METHOD_NAME_TEM4 As Short = 11018
    ''' <summary>
    ''' METHOD_NAME_TEM8 at 11019 is the highest method name identifier. The next text identifier
    ''' used anywhere in the module is 11101.
    ''' </summary>
    Public Const METHOD_NAME_TEM8 As Short = 11019

    ' Constants to be used rather that strings in *.ini file
    Public Const ACT_NAME_AP_EXAM As Short = 1
    ' ACTIVITY NAMES
    Public Const ACT_NAME_LISTENING_COMPREHENSION As Short = 2
    ''' <summary>
    ''' The ACT_NAME_ numbers run consecutively from 1 to 20 in the same order as the METHOD_NAME_
    ''' list, with AP_EXAM first at 1. Because these numbers are written to settings files, changing
    ''' an existing value would make previously saved files resolve to a different activity.
    ''' </summary>
    Public Const ACT_NAME_MODEL_IMITATION As Short = 3
    Public Const ACT_NAME_READ_ALOUD As Short = 4
    Public Const ACT_NAME_PHONE_CONVERSATION As Short = 5
    Public Const ACT_NAME_GROUP_DISCUSSION As Short = 6
    Public Const ACT_NAME_SIMULTANEOUS_INTERPRETING As Short = 7
    Public Const ACT_NAME_CONSECUTIVE_INTERPRETING As Short = 8
    Public Const ACT_NAME_PAIR_DISCUSSION As Short = 9
    ''' <summary>
    ''' The gap between a method name identifier and its activity number is not constant:
    ''' LISTENING_COMPREHENSION is 11000 against 2 (a difference of 10998), but RECORDED_RESPONSE is
    ''' 11009 against 10 (a difference of 10999). Converting between the two must therefore go by
    ''' name, not by arithmetic.
    ''' </summary>
    Public Const ACT_NAME_RECORDED_RESPONSE As Short = 10
    Public Const ACT_NAME_QUIZ_TEST As Short = 11
    Public Const ACT_NAME_LIBRARY_MODE As Short = 12
    Public Const ACT_NAME_AUDIO_ON_DEMAND As Short = 13
    Public Const ACT_NAME_STS As Short = 14
    Public Const ACT_NAME_STS_EXAM As Short = 15
    Public Const ACT_NAME_Q_A As Short = 16
    ''' <summary>
    ''' ACT_NAME_YKI_TEST is a number like its neighbours, even though its METHOD_NAME_ partner is a
    ''' String, so the activity can still be stored as 17.
    ''' </summary>
    Public Const ACT_NAME_YKI_TEST As Short = 17
    Public Const ACT_NAME_GEPT As Short = 18
    Public Const ACT_NAME_TEM4 As Short = 19
    ''' <summary>
    ''' 20 is the last activity number in use; a new activity added after it would take 21, leaving
    ''' every existing value unchanged.
    ''' </summary>
    Public Const ACT_NAME_TEM8 As Short = 20

End Module
