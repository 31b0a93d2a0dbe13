' Defines private Short status codes: 0 named for success, and negative values named for an
' undefined state and for argument, memory and buffer errors.
Option Strict Off
Option Explicit On

Module modLog

    ' Module    : modLog

    Private Const TO_OK_EXECUTION As Short = 0
    Private Const TO_UNDEFINED As Short = -1
    Private Const TO_ERR_INVALID_ARGUMENT As Short = -41
    Private Const TO_ERR_ILLEGAL_ARGUMENT_VALUE As Short = -40
    Private Const TO_ERR_OUT_OF_MEMORY As Short = -20
    Private Const TO_ERR_BUFFER_TOO_SMALL As Short = -22

End Module
