''' <summary>
''' Turns a numeric privilege level into per-section bit masks once, at construction, and answers
''' permission queries by testing one bit of the stored mask. Read, Write and Delete map to bits 1,
''' 2 and 4, so a section mask of 7 grants all three and 0 grants none. The constructor fills the
''' eight section fields. HasAccess looks up a field through GetAccessMask and then tests the bit
''' for the requested permission. The masks never change after construction, so a different level
''' needs a new instance.
''' </summary>
Public Class ClsUserPermission
    Public Enum PermissionType
        Read = 0
        Write = 1
        Delete = 2
    End Enum
    Public Enum Section
        Administrations = 0
        Maintenance = 1
        Reports = 2
        Contacts = 3
        PhoneMonitoring = 4
        Messages = 5
        MyAccount = 6
        Settings = 7
    End Enum

    ''' <summary>
    ''' Bit values for each permission; the PermissionType enum values (0, 1, 2) are not these bits,
    ''' so HasAccess translates between them.
    ''' </summary>
    Private intAccessMaskRead As Integer = 1
    Private intAccessMaskWrite As Integer = 2
    Private intAccessMaskDelete As Integer = 4
    Private intFullAccessMask As Integer = 7 '1+2+4 = 7

    Private intPrivilegeLevel As Integer

    Private intAdministrationAccess As Integer
    Private intMaintenanceAccess As Integer
    Private intReportsSectionAccess As Integer
    Private intContactsSectionAccess As Integer
    Private intPhoneMonitoringSectionAccess As Integer
    Private intMessagesSectionAccess As Integer
    Private intMyAccountAccess As Integer
    Private intSettingsAccess As Integer


    ''' <summary>
    ''' Levels other than 1, 2 and 3 match no case, leaving every section field at its default of 0,
    ''' so HasAccess returns False for every query.
    ''' </summary>
    Public Sub New(ByVal intLevel As Integer)
        intPrivilegeLevel = intLevel

        Select Case intPrivilegeLevel
            Case 1
                intAdministrationAccess = intFullAccessMask
                intMaintenanceAccess = intFullAccessMask

                intReportsSectionAccess = intFullAccessMask
                intContactsSectionAccess = intFullAccessMask
                intPhoneMonitoringSectionAccess = intFullAccessMask
                intMessagesSectionAccess = intFullAccessMask

                intMyAccountAccess = intFullAccessMask
                intSettingsAccess = intFullAccessMask
            Case 2
                intAdministrationAccess = 0
                intMaintenanceAccess = 0

                intReportsSectionAccess = intAccessMaskRead
                ' Read plus Write gives 3, leaving the Delete bit (4) clear.
                intContactsSectionAccess = intAccessMaskRead + intAccessMaskWrite
                intPhoneMonitoringSectionAccess = intFullAccessMask
                intMessagesSectionAccess = intFullAccessMask

                intMyAccountAccess = intFullAccessMask
                intSettingsAccess = intFullAccessMask
            Case 3
                intAdministrationAccess = 0
                intMaintenanceAccess = 0

                intReportsSectionAccess = intAccessMaskRead
                intContactsSectionAccess = 0
                intPhoneMonitoringSectionAccess = 0
                intMessagesSectionAccess = 0

                intMyAccountAccess = 0
                intSettingsAccess = 0
        End Select
    End Sub

    Public Function HasAccess(ByVal permType As PermissionType, ByVal secName As Section) As Boolean
        Dim bAccessLevelSatisfied As Boolean = False
        Dim intAccMask As Integer = GetAccessMask(secName)

        Select Case permType
            Case PermissionType.Read
                ' Example for level 2 and Contacts: the mask is 3, so Write tests 3 And 2 = 2 and
                ' passes, while Delete tests 3 And 4 = 0 and fails.
                bAccessLevelSatisfied = ((intAccMask And intAccessMaskRead) = intAccessMaskRead)
            Case PermissionType.Write
                bAccessLevelSatisfied = ((intAccMask And intAccessMaskWrite) = intAccessMaskWrite)
            Case PermissionType.Delete
                bAccessLevelSatisfied = ((intAccMask And intAccessMaskDelete) = intAccessMaskDelete)
        End Select

        ' A permType outside the three enum members matches no case, so the result stays False.
        Return bAccessLevelSatisfied

    End Function

    ''' <summary>
    ''' A secName outside the eight enum members matches no case and yields 0, which denies every
    ''' permission.
    ''' </summary>
    Private Function GetAccessMask(ByVal secName As Section) As Integer
        Dim intAccessMask As Integer = 0

        Select Case secName
            Case Section.PhoneMonitoring
                intAccessMask = intPhoneMonitoringSectionAccess
            Case Section.Administrations
                intAccessMask = intAdministrationAccess
            Case Section.Maintenance
                intAccessMask = intMaintenanceAccess
            Case Section.Messages
                intAccessMask = intMessagesSectionAccess
            Case Section.Reports
                intAccessMask = intReportsSectionAccess
            Case Section.Contacts
                intAccessMask = intContactsSectionAccess
            Case Section.MyAccount
                intAccessMask = intMyAccountAccess
            Case Section.Settings
                intAccessMask = intSettingsAccess
        End Select

        Return intAccessMask

    End Function
End Class
