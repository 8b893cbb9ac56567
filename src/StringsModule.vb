''' <summary>
''' Holds the program's user-facing text (message box texts and captions, tooltips, button and label
''' text) as public module-level strings that other code reads by name. Some messages are split into
''' numbered parts that are meant to be joined around a value known only at run time. For example,
''' strVoiceFailure1, the folder name, strVoiceFailure2, the folder name again and strVoiceFailure3
''' together make one message about a voice folder. strIncorrectCodeEntered is built when the module
''' initialises and includes the application's major version number. The fields are variables rather
''' than constants, so any code can replace a text at run time.
''' </summary>
Module StringsModule

    ' Resource strings
    Public strVoiceFailure1 As String = "Some of the wave files in the '"
    Public strVoiceFailure2 As String = "' folder are either missing or appear to have been corrupted during the copy process." & vbCrLf & vbCrLf & _
                                  "This may cause the following problems .." & vbCrLf & "1. You may not be able to select this voice in the 'Voices' panel." & vbCrLf & _
                                  "2. Some of the numbers may not be heard when calling the bingo." & vbCrLf & vbCrLf & _
                                  "If you do have problems you can try deleting the '"
    Public strVoiceFailure3 As String = "' voice folder." & vbCrLf & _
                                         "The folder will then be re-created the next time the bingo is started which may fix the problem." & vbCrLf & vbCrLf & _
                                         "If the problem persists please send a bug report."

    Public strVoiceFailureCaption As String = "Potential problem found"


    ' Session manager strings
    Public strSessionManager As String = "Session Manager - "
    Public strEdit As String = "Edit"
    Public strDone As String = "Done"
    Public strRemove As String = "X"
    Public strYes As String = "Yes"
    Public strNo As String = "No"
    Public strNA As String = "N/A"
    Public strSaveSessionManagerData As String = "Save Data"
    Public strUntitled As String = "Untitled"
    Public strLoadSessionManagerData As String = "Open Data"

    ' Common strings
    Public strSaveYourWorkCaption As String = "Save your work ?"
    Public strSaveYourWorkText As String = "Do you want to save the information that has been entered into the Session Manager ?"
    Public strSaveYourWorkTextBatchPrinting As String = "Do you want to save the information that has been entered into the Batch Printing Manager ?"

    ' Session manager strings
    Public strSessionManagerEmptyText As String = "You must enter at least one game into the session manager before calling the bingo."
    Public strSessionManagerEmptyCaption As String = "Session manager empty"

    Public strSessionManagerFinishEditingText As String = "The Session Manager is currently being edited." & vbCrLf & "You must complete your editing before proceeding."
    Public strSessionManagerFinishEditingCaption As String = "Session manager - editing in progress"

    ' Tooltip strings
    Public strEditButtonToolTip As String = "Click this button to edit the settings in this row."
    Public strDoneButtonToolTip As String = "Click this button when you have finished editing this row."
    Public strRemoveButtonToolTip As String = "Click this button to remove this row."

    ' Other Panel strings
    Public strStdPageSetupPapersizeWarning1 As String = "You have selected"
    Public strStdPageSetupPapersizeWarning2 As String = "paper which could produce tickets that are missing, cut-off or overlapping etc." & vbCrLf & vbCrLf & _
    "For best results please select either A4 or Letter sized paper."
    Public strStdPageSetupPapersizeWarningCaption As String = "Regular tickets - paper size"
    Public strQuickPageSetupPapersizeWarningCaption As String = "Quick tickets - paper size"

    Public strNagString1 As String = "Registered versions do not display this message"
    Public strNagString2 As String = "To purchase a registration code please go to"
    Public strNagString3 As String = "www.dalrelio.co.uk"

    Public strBatchPrintingManager As String = "Batch Printing Manager - "
    Public str90Number As String = "90 Number"
    Public str80Number As String = "80 Number"
    Public strStandard As String = "Standard"
    Public strLarge As String = "Large"
    Public strExtraLarge As String = "Extra Large"
    Public strNormal As String = "Normal"
    Public strBold As String = "Bold"
    Public strJumbo As String = "Jumbo"
    Public strNone As String = "None"

    Public strOpenBatchPrintingError As String = "The batch you are trying to open contains the background image '"
    Public strOpenBatchPrintingError2 As String = "' which could not be found on this computer." & vbCrLf & vbCrLf & _
                                            "The image has been changed to '"
    Public strOpenBatchPrintingError3 As String = "'." & vbCrLf & vbCrLf & "Please edit the batch printing manager and re-save your data if necessary."
    Public strOpenBatchPrintingErrorCaption As String = "Image not found"

    Public strBatchPrintingManagerFinishEditingText As String = "The batch printing manager is currently being edited." & vbCrLf & _
                                                            "You must complete your editing before proceeding."
    Public strBatchPrintingManagerFinishEditingCaption As String = "Batch printing manager - editing in progress"

    Public strBatchPrintingManagerEmptyText As String = "You must enter at least one set of tickets into the batch printing manager before printing."
    Public strBatchPrintingManagerEmptyCaption As String = "Batch printing manager empty"

    Public strPictureRadioButton As String = "Image"
    Public strImageNotAllowed As String = "Animated images are not allowed, please select a static image."
    Public strImageNotAllowedCaption As String = "Image type not allowed"

    Public strResetDefaults As String = "To re-set the settings to their default values DalreLio needs to Close." & vbCrLf & _
                              "Registration details and storage location will NOT be re-set." & vbCrLf & vbCrLf & _
                              "Do you wish to proceed ?"
    Public strResetDefaultsCaption As String = "Re-set Defaults"

    Public strDualDisplayInfoLabel As String = "Use the options on this page to change the way the callers screen appears on your" & vbCrLf & _
                                                "secondary display. Changes made here will not affect the main callers screen."
    Public strSaveToLabel As String = "Save to:"

    Public strVersion As String = "Version:"
    Public strUnRegistered As String = "This software is unregistered."
    Public strIsRegistered As String = "This software is registered to:"
    Public strTrialVersion As String = "Trial version."

    Public strIncorrectCodeEntered As String = "Invalid details entered. Please check your spelling and make sure these details are suitable for Lee's Bingo Version " & My.Application.Info.Version.Major

    Public strExpiredCodeEntered As String = "The registration code you entered has expired. If you wish to continue using the full version " & _
                                             "please purchase a new code."

    Public strBlackListResponse As String = "The details you entered are not valid"

    Public strCodeExpiredMessage As String = "The registration code you purchased has expired and the software has now switched back to running in 'Trial' mode." & vbCrLf & vbCrLf & _
                             "If you enjoyed the software and would like to continue to use the full version please purchase a new code."

    Public strGameNotFinished As String = "The game is not finished." & vbCrLf & "Are you sure you want to Exit ?"
    Public strGameNotFinished2 As String = "The game is not finished." & vbCrLf & "Are you sure you want to move to the next game ?"
    Public strGameNotFinishedCaption As String = "Game not finished !"

    Public strEnterASerialNumber As String = "Please enter a serial number !!"
    Public strEnterASerialNumberCaption As String = "No serial number !!"

    Public strEnterAValidSerialNumber As String = "Please enter a valid serial number !!"
    Public strEnterAValidSerialNumberCaption As String = "Invalid serial number !!"

    Public strSerialNumberNotFound As String = "The serial number you entered cannot be found." & vbCrLf & _
                                           "Please try a different serial number."
    Public StrSerialNumberNotFoundCaption As String = "Serial number not found"

    Public strVoices As String = "Voices"

    Public strFolderBrowserDialog1Description As String = "Select the folder where the new voice file is located."

    Public strVoiceRecorderFolderBrowserDescription As String = "Select the folder where you wish to save your recordings and click OK. Tip: make a new folder for each new voice"

    Public strOpenFileDialogTitle As String = "Image Select"

End Module
