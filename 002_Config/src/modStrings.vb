''' <summary>
''' Holds the fixed English texts used throughout the program as labels, menu captions, click
''' prompts and messages. It also holds a few separator strings and one numeric constant. No code
''' runs here. Because these are Public Const members of a Module, any code in the project can read
''' them by bare name. The compiler copies each value into the code that uses it, so a change takes
''' effect in another assembly only after that assembly is rebuilt. Callers combine the pieces
''' themselves, for example with TEXT_COLON and TEXT_SPACE. The message texts carry single and
''' double underscore markers equal to CRLF and CRLF2, which the code that shows them has to handle.
''' </summary>
Module modStrings

#Region "Constant texts"

    ''' <summary>
    ''' Values in this group are plain captions with no markers or trailing separators, so they can
    ''' be shown as they are or joined with TEXT_COLON and TEXT_SPACE without extra trimming.
    ''' </summary>
    Public Const TEXT_SCREEN_SIZE As String = "Screen size"
    Public Const TEXT_ICON_SIZE As String = "Icon size"
    Public Const TEXT_ALL_SAVED As String = "All configurations saved"
    Public Const TEXT_AUDIOSOURCES As String = "Set Audio Sources"
    Public Const TEXT_BROWSE_DRIVE As String = "Browse drive"
    Public Const TEXT_MAP_DRIVE As String = "Map drive"
    Public Const TEXT_CD_AUDIO As String = "PC Audio CD"
    Public Const TEXT_TEACHER_PC As String = "Teacher PC"
    Public Const TEXT_CU_NAME As String = "Connection Unit"
    Public Const TEXT_EXTERNAL As String = "External Source"
    Public Const TEXT_LICENSE As String = "License"
    Public Const TEXT_DUAL_CHANNEL_PSI_L As String = "Dual Channel PSI (L)"
    Public Const TEXT_DUAL_CHANNEL_PSI_R As String = "Dual Channel PSI (R)"
    Public Const TEXT_STS_INTERPRETER As String = "STS Interpreter"
    Public Const TEXT_STS_DELEGATE As String = "STS Delegates"
    Public Const TEXT_FIND_WORKSTATIONS As String = "Find Workstations"
    Public Const TEXT_IPADDRESS As String = "IP Address / Port"
    Public Const TEXT_LINEIN As String = "Student Line In"
    Public Const TEXT_STUDENT_MEDIA As String = "Student Media File"
    Public Const TEXT_FORWARDED_PORT As String = "Forwarding port"
    Public Const TEXT_MSU As String = "MSU"
    Public Const TEXT_MSU_NAME As String = "Media Storage Unit"
    Public Const TEXT_MSUFILE As String = "MSU file"
    Public Const TEXT_NONE As String = "None"
    Public Const TEXT_POSITION As String = "Position"
    Public Const TEXT_SELECT_DRIVE As String = "Select MSU drive"
    Public Const TEXT_SETTINGS As String = "Set Default Settings"
    Public Const TEXT_SYSMAN_NAME As String = "System Manager"
    Public Const TEXT_TEST As String = "Test"
    Public Const TEXT_STUDENT_MEDIA_PATH As String = "Student Media Path"
    Public Const TEXT_SELECT As String = "Select Lab 100 operating mode"

    ''' <summary>
    ''' Three of these captions end in a space and three dots, and MENU_ITEM_EXIT does not. The dots
    ''' are part of each value, so code that compares a clicked caption with these constants must
    ''' compare the whole text, dots included.
    ''' </summary>
    Public Const MENU_ITEM_OPEN_SETTINGS As String = "Open Settings ..."
    Public Const MENU_ITEM_SAVE_SETTINGS As String = "Save Settings ..."
    Public Const MENU_ITEM_PROPERTIES As String = "Properties ..."
    Public Const MENU_ITEM_EXIT As String = "Exit"
    Public Const MENU_ITEM_NO_NAMES_DEFINED As String = "No Names Defined"
#End Region

#Region "Texts from lab500"

    ''' <summary>
    ''' These are building blocks for joined text. For example, TEXT_POSITION &amp; TEXT_COLON &amp;
    ''' TEXT_SPACE gives "Position: ", which is ten characters long and ready for a value to be
    ''' appended.
    ''' </summary>
    Public Const TEXT_COLON As String = ":"
    ''' <summary>
    ''' TEXT_SPACE and CHAR_SPACE further down hold the same single space, so either one gives the
    ''' same result in a concatenation.
    ''' </summary>
    Public Const TEXT_SPACE As String = " "

#End Region


#Region "Amore, in progress"

    ''' <summary>
    ''' Constants in this group are kept roughly in alphabetical order of their names, with blank
    ''' lines between letter groups. Keeping to that order when adding a text makes an existing
    ''' duplicate easier to find first.
    ''' </summary>
    Public Const TEXT_ABSENTPRESENT As String = "Absent / Present"
    Public Const TEXT_ACCESS_HELP As String = "Access online help"
    Public Const TEXT_ACTIVITY As String = "Activity"
    ''' <summary>
    ''' Like the other "Click to" texts below, this is a complete instruction with no closing
    ''' period. Code that adds punctuation or a name has to supply it itself.
    ''' </summary>
    Public Const TEXT_ADD_ALL As String = "Click to add all the remaining students to this Session"
    Public Const TEXT_ADD_REMOVE As String = "Add/Remove"
    Public Const TEXT_ADVANCED As String = "Advanced..."
    Public Const TEXT_ALLCALL As String = "AllCall"
    Public Const TEXT_ALLFILES As String = "All Files"
    Public Const TEXT_ALL_REMAINING As String = "All Remaining"
    Public Const TEXT_ANSWERING_TIME As String = "Answering Time"
    Public Const TEXT_ATTENDANCE As String = "Attendance"

    Public Const TEXT_AUDIOFILES As String = "Audio Files"
    Public Const TEXT_CANCEL As String = "Cancel"

    Public Const TEXT_CLASS As String = "Class"
    Public Const TEXT_CLEAR As String = "Clear"

    Public Const TEXT_CLICK_TO_ALLOW As String = "Click to allow student access to their recorders"
    Public Const TEXT_CLICK_TO_DISALLOW As String = "Click to disallow student access to their recorders"
    Public Const TEXT_CLICK_TO_CHANGE As String = "Click to change activity options"

    Public Const TEXT_CLICK_TO_CLEAR_BM As String = "Clear a Bookmark"
    Public Const TEXT_CLICK_TO_EDIT_ID As String = "Click to edit ID"
    Public Const TEXT_CLICK_TO_EDIT_NAME As String = "Click to edit student's name"
    Public Const TEXT_CLICK_TO_END As String = "Click to end the current session"
    Public Const TEXT_CLICK_TO_END_ANSWERING As String = "Click to end the answering mode"
    Public Const TEXT_CLICK_TO_MAKE_QUESTION As String = "Click to make a question"
    Public Const TEXT_CLICK_TO_MARK As String = "Click to mark"
    Public Const TEXT_CLICK_TO_MARK_ABSENT As String = "Click to mark student absent"
    Public Const TEXT_CLICK_TO_MARK_PRESENT As String = "Click to mark student present"
    Public Const TEXT_CLICK_TO_OPEN_MENU As String = "Click here to open Menu"
    Public Const TEXT_CLICK_TO_PAIR_GROUP As String = "Click to pair/group"
    Public Const TEXT_CLICK_TO_SELECT As String = "Click to add/remove student to/from session"
    Public Const TEXT_CLICK_TO_START_ANSWERING As String = "Click to start the answering time"
    Public Const TEXT_CLICK_TO_START_ID_ENTERING As String = "Click to start the ID entering mode"

    Public Const TEXT_CLOSE As String = "Close"
    Public Const TEXT_COLLECT As String = "Collect"
    Public Const TEXT_COLLECTINGANSWERS As String = "Collecting answers"
    Public Const TEXT_CONTINUE As String = "Continue"
    Public Const TEXT_CONTINUE_ACTIVITY As String = "Continue Activity"
    Public Const TEXT_CONTROL As String = "Control"
    Public Const TEXT_CONTROLS As String = "Controls ..."
    Public Const TEXT_CORRECT_ANSWER As String = "Correct Answer"

    Public Const TEXT_COUNTER As String = "Counter"
    Public Const TEXT_CREATE_SES As String = "Create a session"
    Public Const TEXT_CURRENT_SEATING_PLAN As String = "Current Seating Plan"
    Public Const TEXT_DEMOMODE As String = "Demo Mode"
    Public Const TEXT_DIVACEFILES As String = "Divace Files"
    Public Const TEXT_DOWNLOAD As String = "Download media from MSU..."
    Public Const TEXT_DURATION As String = "Duration"

    Public Const TEXT_EDIT As String = "Edit"
    Public Const TEXT_EDITCLASS As String = "Edit class view"
    Public Const TEXT_EDITNAME As String = "Edit Name"
    Public Const TEXT_END As String = "End"
    Public Const TEXT_END_ACTIVITY As String = "End Activity"
    Public Const TEXT_END_EDITING As String = "End Editing"
    Public Const TEXT_ENTER As String = "Enter"
    Public Const TEXT_EXAM As String = "EXAM"
    Public Const TEXT_EXIT_ACTIVITY As String = "Exit Session"

    ''' <summary>
    ''' TEXT_FALSE and TEXT_TRUE match the text Boolean.ToString produces for False and True. Under
    ''' Option Compare Binary, the VB default, string comparison is case-sensitive, so a match with
    ''' a formatted Boolean depends on keeping this exact capitalisation.
    ''' </summary>
    Public Const TEXT_FALSE As String = "False"

    Public Const TEXT_FREE As String = "Free"
    Public Const TEXT_FREE_LOCK As String = "Free / Lock"
    Public Const TEXT_FIXED As String = "Fixed (adjacent students)"
    Public Const TEXT_FILES As String = "Files"

    Public Const TEXT_GIVE_INSTRUCTIONS As String = "Give Instructions"
    Public Const TEXT_GIVING_FEEDBACK As String = "Giving Feedback"
    Public Const TEXT_GROUP As String = "Group"
    Public Const TEXT_GROUPING As String = "Grouping ..."
    Public Const TEXT_GROUP_CONTROLS As String = "Group Controls"
    Public Const TEXT_GROUP_SIZE As String = "Group size"

    Public Const TEXT_HELP As String = "Help"
    Public Const TEXT_ID_ENTER As String = "Entering Student ID"
    Public Const TEXT_INTERCOM As String = "Intercom"
    ''' <summary>
    ''' These texts start with a lowercase word and no leading space. A caller placing them after a
    ''' name must add the separator itself, as in name &amp; TEXT_SPACE &amp; TEXT_IS_ABSENT, which
    ''' gives "name is absent".
    ''' </summary>
    Public Const TEXT_IS_ABSENT As String = "is absent"
    Public Const TEXT_IS_ACTIVE As String = "is active"
    Public Const TEXT_IS_ALLREADYINSESSION As String = "is already in session"
    Public Const TEXT_IS_NOTINACTIVESESSION As String = "is not in active session"

    Public Const TEXT_KEEP_EXISTING_PAIRS As String = "Keep existing Pairs"
    Public Const TEXT_KEEP_EXISTING_GROUPS As String = "Keep existing Groups"

    Public Const TEXT_LEFT_CLICK As String = "Click to monitor"
    Public Const TEXT_LEFT_CLICK_LISTEN As String = "Click to give student an answering turn"
    Public Const TEXT_LEFT_CLICK_GROUP As String = "Click to listen Group"
    Public Const TEXT_LEFT_CLICK_PAIR As String = "Click to listen Pair"
    Public Const TEXT_LOCK As String = "Lock"
    Public Const TEXT_LOCKED As String = "Locked"
    Public Const TEXT_LONG_DIST As String = "Long distance call"

    Public Const TEXT_MANUAL As String = "Manual (selection by teacher)"
    Public Const TEXT_MAKE_PAIRS As String = "Make Pairs"
    Public Const TEXT_MAKE_GROUPS As String = "Make Groups"
    Public Const TEXT_MASTER As String = "Master"
    Public Const TEXT_MASTER_TRACK As String = "Master Track"
    Public Const TEXT_MEDIA_FILE As String = "Media File"
    Public Const TEXT_MEDIA_FILES As String = "Media files (all types)"
    Public Const TEXT_MENU As String = "Menu"
    Public Const TEXT_MIDIFILES As String = "Midi Files"
    Public Const TEXT_MINIMIZE As String = "Minimize"

    Public Const TEXT_MIX As String = "Mix"
    Public Const TEXT_MODE As String = "Mode"
    Public Const TEXT_MODEL_STUDENT As String = "Model Student"
    Public Const TEXT_MOVIEFILES As String = "Movie Files"
    Public Const TEXT_MSUFILECONTROLS As String = "MSU File Controls"

    Public Const TEXT_NA As String = "NA"
    Public Const TEXT_NEWSESSION As String = "New Session"
    Public Const TEXT_NO As String = "No"
    Public Const TEXT_NUMERIC_ANSWERS As String = "Numeric answers"

    Public Const TEXT_OK As String = "OK"
    ''' <summary>
    ''' TEXT_ON and TEXT_OFF are written in capitals, unlike TEXT_YES and TEXT_NO. A case-sensitive
    ''' comparison of these values against "On" or "Off" therefore does not match.
    ''' </summary>
    Public Const TEXT_ON As String = "ON"
    Public Const TEXT_OFF As String = "OFF"
    Public Const TEXT_OPEN_FILE As String = "Open File ..."
    Public Const TEXT_OPTIONS As String = "Options"

    Public Const TEXT_PAIR As String = "Pair"
    Public Const TEXT_PAIRING As String = "Pairing ..."
    Public Const TEXT_PAUSE_ACTIVITY As String = "Pause Activity"
    Public Const TEXT_PAUSE As String = "Pause"
    Public Const TEXT_PAUSED As String = "Paused"
    Public Const TEXT_PROPERTIES As String = "Properties"

    Public Const TEXT_QUESTION As String = "Question"

    Public Const TEXT_RANDOM_GROUPS As String = "Random (randomized groups)"
    Public Const TEXT_RANDOM_PAIRS As String = "Random (randomized pairs)"
    ''' <summary>
    ''' The trailing space belongs to the value. TEXT_RECORD &amp; TEXT_TRACK gives "Record Track"
    ''' with no separate TEXT_SPACE, and adding one would produce two spaces.
    ''' </summary>
    Public Const TEXT_RECORD As String = "Record "
    Public Const TEXT_RECSTATUS As String = "Recorder Status"
    Public Const TEXT_RECORDING_ANSWERS As String = "Recording answers"
    Public Const TEXT_RECORD_MASTER_TRACK As String = "Record master track"
    Public Const TEXT_RECORD_STUDENT_TRACK As String = "Record student track"

    Public Const TEXT_REMOVE As String = "Remove ..."
    Public Const TEXT_REPLAY As String = "Replay"
    Public Const TEXT_RETRIEVE As String = "Retrieve a Seating Plan"

    Public Const TEXT_SAMPLE As String = "Sample"
    Public Const TEXT_SAVE As String = "Save"
    Public Const TEXT_SAVE_AS As String = "Save As ..."
    Public Const TEXT_SAVE_SEATING_PLAN_AS As String = "Save seating plan as ..."
    Public Const TEXT_SAVE_ALL_AS_Present As String = "Save all students as present"
    Public Const TEXT_SAVING As String = "Saving ..."
    Public Const TEXT_SCROLLING As String = "Scrolling"
    Public Const TEXT_SEATINGPLAN As String = "Seating Plan"
    ''' <summary>
    ''' The period is part of the unit, so "30 " &amp; TEXT_SEC reads "30 sec.". A sentence that
    ''' ends right after it should not add a second period.
    ''' </summary>
    Public Const TEXT_SEC As String = "sec."
    Public Const TEXT_SET_DEFAULTS As String = "Set defaults"
    Public Const TEXT_SELECT_ACTIVITY As String = "Select activity"
    Public Const TEXT_SELECT_AUDIOSOURCE As String = "Select audio source"
    Public Const TEXT_SELECT_FOLDER As String = "Select folder to save student files"
    Public Const TEXT_SELECT_GROUPINGMETHOD As String = "Select grouping method"
    Public Const TEXT_ADD_LIC As String = "Add License ..."
    Public Const TEXT_SELECTLANGUAGE As String = "Select Lab 100 default language"
    Public Const TEXT_SELECT_PAIRINGMETHOD As String = "Select pairing method"
    Public Const TEXT_SELECT_STUDENT As String = "Select Student"
    Public Const TEXT_SELECT_MEDIAFILE As String = "Select media file"
    Public Const TEXT_SELECT_MEMBERS As String = "Select members for this session"
    Public Const TEXT_SESSION_CALL As String = "Session Call"
    Public Const TEXT_SESSION As String = "Session"
    Public Const TEXT_SESSION_HAS_TO As String = "Session has to have members !"
    Public Const TEXT_SHOW_INTERCOM As String = "Recorder Controls"
    Public Const TEXT_SIDETONE As String = "Sidetone"
    Public Const TEXT_SOURCE_STUDENT As String = "Source Student"
    Public Const TEXT_SOURCE As String = "Source"
    Public Const TEXT_SP_NAME As String = "Seating Plan Name"
    Public Const TEXT_START As String = "Start"
    Public Const TEXT_START_AUTOMONITOR As String = "Start Automonitor"
    Public Const TEXT_STARTED As String = "Started"
    Public Const TEXT_STATUS As String = "Status"
    Public Const TEXT_STEP_PERIOD As String = "Step Period"
    Public Const TEXT_STOP As String = "Stop"
    Public Const TEXT_STOP_AUTOMONITOR As String = "Stop Automonitor"
    Public Const TEXT_STUDENT As String = "Student"
    Public Const TEXT_STUDENT_RECORDERS As String = "Student recorders"
    Public Const TEXT_STUDENT_TRACKS As String = "Student tracks"
    Public Const TEXT_SET As String = "Set"
    Public Const TEXT_START_ACTIVITY As String = "Start Activity"

    Public Const TEXT_TALK_ALL As String = "Talk to all present students"
    Public Const TEXT_TALK_SESSION As String = "Click to talk to this session's members"
    Public Const TEXT_TEACHER As String = "Teacher"
    Public Const TEXT_TEACHER_NAME_CLASS_ID As String = "Teacher Name and Class ID"
    Public Const TEXT_TESTING_AUDIO As String = "Testing of Audio and Recording"
    Public Const TEXT_TRACK As String = "Track"
    Public Const TEXT_TRUE As String = "True"
    Public Const TEXT_TRUE_FALSE As String = "True/False answers"
    Public Const TEXT_UNDEFINED As String = "Undefined"
    Public Const TEXT_UPLOAD As String = "Upload media to MSU..."

    Public Const TEXT_VIDEOFILES As String = "Video Files"

    Public Const TEXT_VIEW_RECSTATUS As String = "View the student recorder status"
    Public Const TEXT_WAITING As String = "Waiting"
    Public Const TEXT_WINDOWSFILES As String = "Windows Media files"
    Public Const TEXT_YES As String = "Yes"

    ''' <summary>
    ''' The unit is kept apart from the caption so that a number can sit between them.
    ''' TEXT_MAXIMUM_RECORD_TIME &amp; TEXT_COLON &amp; TEXT_SPACE &amp; "20" &amp; TEXT_SPACE &amp;
    ''' TEXT_MAXIMUM_RECORD_TIME_UNIT gives "Maximum Recording Time: 20 minutes".
    ''' </summary>
    Public Const TEXT_MAXIMUM_RECORD_TIME As String = "Maximum Recording Time"
    Public Const TEXT_MAXIMUM_RECORD_TIME_UNIT As String = "minutes"

    Public Const TEXT_SELECT_SEATINGPLAN_FOLDER As String = "Select Seating Plan folder"
    Public Const TEXT_BROWSE_LOCATION As String = "Browse for saving location"
    Public Const TEXT_CREATE_DIRECTORY As String = "Create Directory"
    Public Const TEXT_UPONELEVEL As String = "Up one level"
    Public Const TEXT_LOCATION As String = "Location"
    Public Const TEXT_BROWSE As String = "Browse"
    Public Const TEXT_WARNING As String = "Warning"


#End Region

#Region "Constants for Seating program"

    Public Const CHAR_SPACE As String = " "
    ''' <summary>
    ''' ELICE_WARNING is the only constant in the module that is not a String. As a Short it must
    ''' stay within -32768 through 32767. Where an Integer is expected, it widens implicitly.
    ''' </summary>
    Public Const ELICE_WARNING As Short = 7000
    Public Const TEXT_FILE As String = "File"

    ''' <summary>
    ''' CRLF2 is two CRLF values in a row, so replacing CRLF throughout a text also consumes every
    ''' CRLF2. Code that gives CRLF2 a meaning of its own must replace it before CRLF.
    ''' </summary>
    Public Const CRLF2 As String = "__"
    ''' <summary>
    ''' Every underscore in a text matches CRLF. A literal underscore therefore cannot survive in
    ''' any text that passes through a CRLF replacement.
    ''' </summary>
    Public Const CRLF As String = "_"

    Public Const TEXT_VIDEOSOURCES As String = "Set Video Sources"
    Public Const TEXT_VIDEOCONNECTIOS As String = "Set Video Connections"

    Public Const TEXT_NO_VIDEO As String = "No Video"
    Public Const TEXT_SELF_ACCESS_TO As String = "Move to self access"
    Public Const TEXT_SELF_ACCESS_FROM As String = "Remove from self access"
    ''' <summary>
    ''' CRLF_STRING has the same value as CRLF, so the two are interchangeable. If only one of them
    ''' is changed, texts written with one will no longer be affected by replacements done with the
    ''' other.
    ''' </summary>
    Public Const CRLF_STRING As String = "_"

#End Region

#Region "Messages"
    ''' <summary>
    ''' The run of spaces inside this value is kept exactly as written. It appears on screen unless
    ''' the displaying code trims or collapses whitespace.
    ''' </summary>
    Public Const MESSAGE_1 As String = "Allready exists.      Overwrite?"
    Public Const MESSAGE_2 As String = "Permanently remove seating plan"
    ''' <summary>
    ''' MESSAGE_3 and MESSAGE_4 each carry exactly one CRLF marker and no CRLF2. Each therefore
    ''' yields two pieces when split on CRLF.
    ''' </summary>
    Public Const MESSAGE_3 As String = "You have selected the file from_outside Media Storage Unit."
    Public Const MESSAGE_4 As String = "Do you want to copy the file to_MSU before using it?"

    ''' <summary>
    ''' The markers sit between words with no spaces around them. "Media File_or file" holds one
    ''' CRLF between "File" and "or", and "program__Make" holds one CRLF2. Any replacement must
    ''' insert its own whitespace, or those words run together.
    ''' </summary>
    Public Const MESSAGE_5 As String = "Selected file is not a Media File_or file is not associated to any program__Make a new selection to continue"
    Public Const MESSAGE_6 As String = "Specified MSU folder doesn't exist !__Please run Configuration Program to specify MSU folder"
    Public Const MESSAGE_7 As String = "Registry handling DLL is missing !__Cannot continue"
    Public Const MESSAGE_8 As String = "System Manager DLL is missing !__Cannot continue"

    Public Const MESSAGE_9 As String = "MSU file required to Control_Audio source !"
    ''' <summary>
    ''' MESSAGE_10 holds one CRLF2 followed later by one CRLF. The replacement order described at
    ''' CRLF2 decides whether its two markers are treated differently.
    ''' </summary>
    Public Const MESSAGE_10 As String = "Copying denied to MSU folder!__Select another folder to copy_master and student track files!"

    Public Const MESSAGE_11 As String = "Configuration file is missing !__Please run Configuration Program first !"
    Public Const MESSAGE_12 As String = "Some of the student ID's are missing !"
    ''' <summary>
    ''' MESSAGE_13 and MESSAGE_14 carry no markers and end without a period. Any line wrapping is
    ''' left to whatever control displays them.
    ''' </summary>
    Public Const MESSAGE_13 As String = "The source material was digitized to the Media Storage Unit. If you want to save the material for later use, click Save"
    Public Const MESSAGE_14 As String = "Student responses were recorded to the Media Storage Unit. If you want to collect the responses for later use, click Collect"

    ''' <summary>
    ''' MESSAGE_15 carries no marker either, so a CRLF replacement leaves it unchanged.
    ''' </summary>
    Public Const MESSAGE_15 As String = "Default language DLL is missing!"
#End Region

End Module
