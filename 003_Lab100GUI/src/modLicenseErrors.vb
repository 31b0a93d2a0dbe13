''' <summary>
''' Maps the activation tool's numeric sub-codes to fixed English messages using a single Select
''' Case table inside one function. The function keeps no state and calls nothing else, so callers
''' can use it at any time. They pass in the code and then show or log the string it returns. To
''' support a new code, add a Case with its text anywhere above Case Else.
''' </summary>
Module modLicenseErrors
    ''' <summary>
    ''' Turns the activation tool's error sub-code into the text shown in the license message box
    ''' and written to the log. Unknown codes get a fallback text, so the result is never empty.
    ''' </summary>
    Public Function GetErrorText(ByVal code As Integer) As String
        ' The empty starting value is never what gets returned, because every branch assigns sErr,
        ' including Case Else.
        Dim sErr As String = ""

        ' Codes are grouped by hundreds: 1xx concern the token, 2xx the activation on the server,
        ' 4xx the account, and 5xx local files, permissions or the connection.
        Select Case code
            ' Codes 1 and 2 fall outside the hundreds groups. They cover a generic failure and
            ' credentials that the registration service rejected.
            Case 1
                sErr = "Unspecified error. Please try again."
            Case 2
                sErr = "License registration service could not be accessed with the credentials provided."
            ' Codes 100 to 106 are consecutive, so 107 and above in this group have no Case and
            ' fall through to the fallback text.
            Case 100
                sErr = "The token was not correctly formatted."
            Case 101
                sErr = "The token could not be found in the database."
            Case 102
                sErr = "The server did not receive a token."
            Case 103
                sErr = "Maximum number of active installations for this token has been reached. To allow activation on this computer, another activation using this token must be cancelled or uninstalled."
            Case 104
                sErr = "The token provided is not for this product."
            Case 105
                sErr = "This token has already been registered to another account."
            Case 106
                sErr = "The token was already registered to this account."
            ' Several 2xx codes, such as 200 and 205, report that the requested state is already
            ' in place. A caller that treats every code as fatal would show these texts as errors.
            Case 200
                sErr = "The token was already used and activated for this computer."
            Case 201
                sErr = "The license could not be found on the server."
            Case 202
                sErr = "There were more than one activation found for this token and this computer."
            Case 203
                sErr = "Uninstalling the license activation fails on the server because of signature mismatch."
            Case 204
                sErr = "Server could not sign the license, please try again."
            Case 205
                sErr = "The license for this computer was already cancelled."
            ' 300 is the only 3xx code with a message. Codes 400 and 401 have no Case either, so
            ' they return the fallback text.
            Case 300
                sErr = "License data received by the server was corrupt or invalid."
            Case 402
                sErr = "User authentication failed. Either username or password may be wrong."
            Case 403
                sErr = "Could not complete the operation because the account used has been removed."
            Case 500
                sErr = "Could not connect to the service."
            Case 501
                sErr = "Could not access the license, this may be because of insufficient permissions or missing file."
            Case 502
                sErr = "Could not remove the license, this may be because of insufficient permissions or the file being locked or missing."
            ' Code 503 has no Case, so GetErrorText(503) returns the fallback text rather than a
            ' connection message.
            Case 504
                sErr = "Cancel failed. Could not find the installation identifier or the installations file for removal."
            Case 505
                sErr = "Cancel failed. Could not find the installation identifier for the token provided."
            Case 506
                sErr = "Could not read identifier for this computer (CMID)."
            Case 507
                sErr = "Operation failed because of insufficient permissions for file/folder creation."
            Case 508
                sErr = "Could not update active installations file."
            ' Not every code is a failure; this one reports a created request file.
            Case 509
                sErr = "Request file was successfully created."
            ' Like 509, this reports how the off-line process ended rather than a problem with the
            ' license file itself.
            Case 510
                sErr = "Off-line mode process was canceled."
            Case 511
                sErr = "Could not complete the operation because of invalid data formatting. This may be because of outdated product version or invalid configuration."
            ' Codes 512 to 515 all blame a possibly corrupted license file but name different
            ' reading or checking steps. This lets the log show which stage stopped.
            Case 512
                sErr = "Validation failed, the license file may be corrupted or it is not for this computer."
            Case 513
                sErr = "Could not read installation identifier, the license file may be corrupted."
            Case 514
                sErr = "Could not read license syntax, the license file may be corrupted."
            Case 515
                sErr = "Could not verify the license signature, the license file may be corrupted."
            ' Shares its text with 507.
            Case 516
                sErr = "Operation failed because of insufficient permissions for file/folder creation."
            Case 517
                sErr = "Operation failed because of insufficient permissions for license file saving."
            Case 518
                sErr = "Operation failed because of insufficient permissions for writing into licenses directory."
            Case 519
                sErr = "Operation failed because of insufficient permissions for writing into installations file or directory."

            ' Any code without its own Case lands here, including zero, negative values and gaps.
            ' For example, GetErrorText(0) and GetErrorText(520) both return this text.
            Case Else
                sErr = "No message available for this error."
        End Select

        ' Each call goes through the table afresh, so the same code always yields the same text.
        Return sErr
    End Function
End Module
