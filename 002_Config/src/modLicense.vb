''' <summary>
''' Adds up licensed capacity from parsed license records into module-level totals and exposes them
''' through read-only properties. Each accepted record adds its MaxClients to the base, STS or
''' hybrid totals, depending on which flags it carries, and each MSU record adds one. Call
''' ClearLicenses before loading a fresh set of records, because AddLicenseInfo only ever adds to
''' the totals.
''' </summary>
Module modLicense

    'This module keeps the license related settings of Lab100.
    'system's functionality is limited by the number of allowed students and available features.
    'It is initially set for a trial period and then should be updated with license info
    'Now using the v4 dll for licensing.
    Private m_MaxClients As Integer
    Private m_MaxHybridClients As Integer
    Private m_MaxSTSClients As Integer
    Private m_MaxMSU As Integer
    Private m_STSLicensed As Boolean = False
    Private m_HybridMode As Boolean = False
    Private m_BaseSystemExists As Boolean = False

    ''' <summary>
    ''' A rejected record (wrong SWID or already expired) returns False with a reason in sErr and
    ''' changes no totals. One record may carry several flags: BaseSystem and STS together with
    ''' MaxClients 10 add 10 to both the base and STS totals. Adding the same record twice counts it
    ''' twice.
    ''' </summary>
    Public Function AddLicenseInfo(info As LicenseParser.LicenseInfo, ByRef sErr As String) As Boolean
        Dim dExpiration As DateTime = DateTime.Now
        sErr = ""
        If info.SWID = "LB100" Then
            If (info.Expires) Then
                ' A negative CompareTo means the expiration lies before the current time. The
                ' check runs only when Expires is set, so a record without an expiry always
                ' passes.
                If ((info.Expiration).CompareTo(dExpiration)) < 0 Then
                    dExpiration = info.Expiration
                    sErr = "License has been expired"
                    Return False
                End If
            End If
            If info.BaseSystem Then
                m_BaseSystemExists = True
                m_MaxClients = m_MaxClients + info.MaxClients
            End If

            If info.MSU Then
                ' The MSU total counts records, not clients.
                m_MaxMSU = m_MaxMSU + 1
            End If

            If info.STS Then
                m_STSLicensed = True
                m_MaxSTSClients = m_MaxSTSClients + info.MaxClients
            End If

            If info.Hybrid Then
                'Hybrid can only be licensed with STS
                m_HybridMode = True
                m_MaxHybridClients = m_MaxHybridClients + info.MaxClients
            End If
            Return True

        Else
            sErr = "License is NOT a Lab100 license: " + info.SWID
            Return False
        End If

    End Function

    Public Sub ClearLicenses()
        m_MaxClients = 0
        m_MaxHybridClients = 0
        m_MaxSTSClients = 0
        m_MaxMSU = 0
        m_STSLicensed = False
        m_HybridMode = False
    End Sub

    Public ReadOnly Property BaseSystemExists As Boolean
        Get
            Return m_BaseSystemExists
        End Get
    End Property

    Public ReadOnly Property STSLicensed As Boolean
        Get
            Return m_STSLicensed
        End Get
    End Property

    Public ReadOnly Property HybridMode As Boolean
        Get
            Return m_HybridMode
        End Get
    End Property

    Public ReadOnly Property MaxClientsCount As Integer
        Get
            Return m_MaxClients
        End Get
    End Property

    Public ReadOnly Property MaxHybridClientsCount As Integer
        Get
            Return m_MaxHybridClients
        End Get
    End Property

    Public ReadOnly Property MaxSTSClientsCount As Integer
        Get
            Return m_MaxSTSClients
        End Get
    End Property

    Public ReadOnly Property MaxMSUCount As Integer
        Get
            Return m_MaxMSU
        End Get
    End Property

End Module
