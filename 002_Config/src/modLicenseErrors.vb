''' <summary>
''' Turns a numeric licensing result code into a fixed English message through a single stateless
''' lookup, so callers may use it in any order and as often as they like. Every text is a literal
''' string, and a new code needs its own Case arm placed before Case Else.
''' </summary>
Module modLicenseErrors

    ''' <summary>
    ''' Maps licensing error codes to user-facing text. Codes are grouped by hundreds: 1-2 general,
    ''' 100s activation, 200s cancellation, 300 unsigned data, 400s account, 500s service access and
    ''' local files. Unlisted codes such as 0, 401 or 503 get the Case Else text, so the result is
    ''' never empty.
    ''' </summary>
    Public Function GetErrorText(code As Integer) As String
        ' The empty starting value is never returned, because every path through the Select, Case
        ' Else included, assigns msg.
        Dim msg As String = ""

        ' Each arm matches one exact integer with no ranges, so a code such as 150 falls to Case
        ' Else even though it lies in the activation hundred. The values are all distinct, so the
        ' order of the arms does not change the result.
        Select Case code
            Case 1
                msg = "Unspecified error. Please try again."
            Case 2
                msg = "License registration service could not be accessed with the credentials provided."

            ' Codes 105 and 106 differ only in which account already holds the token: another
            ' account for 105, this one for 106.
            Case 100 'Activate
                msg = "The token was not correctly formatted."
            Case 101
                msg = "The token could not be found in the database."
            Case 102
                msg = "The server did not receive a token."
            Case 103
                msg = "Maximum number of active installations for this token has been reached. To allow activation on this computer, another activation using this token must be cancelled or uninstalled."
            Case 104
                msg = "The token provided is not for this product."
            Case 105
                msg = "This token has already been registered to another account."
            Case 106
                msg = "The token was already registered to this account."

            ' Code 200 sits under the cancellation label, yet its text describes an activation
            ' already present on this computer rather than a cancel failure.
            Case 200 'cancel Activation
                msg = "The token was already used and activated for this computer."
            Case 201
                msg = "The license could not be found on the server."
            Case 202
                msg = "There were more than one activation found for this token and this computer."
            Case 203
                msg = "Uninstalling the license activation fails on the server because of signature mismatch."
            Case 204
                msg = "Server could not sign the license, please try again."
            Case 205
                msg = "The license for this computer was already cancelled."

            Case 300 'Unsigned License
                msg = "License data received by the server was corrupt or invalid."

            ' Only 402 and 403 are listed in the 400s, so 400 and 401 both get the generic text.
            Case 402 'Activation
                msg = "User authentication failed. Either username or password may be wrong."
            Case 403
                msg = "Could not complete the operation because the account used has been removed."

            ' The 500s run from 500 to 519 with 503 skipped. Codes 500 to 511 cover connection,
            ' file access and the off-line flow, 512 to 515 cover checks of a stored license file,
            ' and 516 to 519 cover write permissions.
            Case 500
                msg = "Could not connect to the service."
            Case 501
                msg = "Could not access the license, this may be because of insufficient permissions or missing file."
            Case 502
                msg = "Could not remove the license, this may be because of insufficient permissions or the file being locked or missing."
            Case 504
                msg = "Cancel failed. Could not find the installation identifier or the installations file for removal."
            Case 505
                msg = "Cancel failed. Could not find the installation identifier for the token provided."
            Case 506
                msg = "Could not read identifier for this computer (CMID)."
            Case 507
                msg = "Operation failed because of insufficient permissions for file/folder creation."
            Case 508
                msg = "Could not update active installations file."
            Case 509
                ' 509 reports a successfully created request file, so not every text returned here
                ' describes a failure.
                msg = "Request file was successfully created."
            Case 510
                msg = "Off-line mode process was canceled."
            Case 511
                msg = "Could not complete the operation because of invalid data formatting. This may be because of outdated product version or invalid configuration."

            Case 512
                msg = "Validation failed, the license file may be corrupted or it is not for this computer."
            Case 513
                msg = "Could not read installation identifier, the license file may be corrupted."
            Case 514
                msg = "Could not read license syntax, the license file may be corrupted."
            Case 515
                msg = "Could not verify the license signature, the license file may be corrupted."
            Case 516
                ' 516 shares its text with 507, so the message alone cannot tell the two apart.
                msg = "Operation failed because of insufficient permissions for file/folder creation."
            Case 517
                msg = "Operation failed because of insufficient permissions for license file saving."
            Case 518
                msg = "Operation failed because of insufficient permissions for writing into licenses directory."
            Case 519
                msg = "Operation failed because of insufficient permissions for writing into installations file or directory."
            ' Negative codes, zero and any gap between listed codes end up here as well.
            Case Else
                msg = "No message available for this error."
        End Select

        ' The text comes back without the code number, so a caller that logs it must add the code
        ' itself if it needs to tell cases apart.
        Return msg
    End Function
End Module
