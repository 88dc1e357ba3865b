''' <summary>
''' Data functions of the contacts, my account and settings screens.
''' </summary>
Partial Module clsDatabaseFunctions

    ''' <summary>The xCompanyType description for the navigation bar's plural: "Customers" gives "Customer".</summary>
    Public Function CompanyTypeOfView(ByVal strViewType As String) As String
        Return If(strViewType.EndsWith("s"), strViewType.Remove(strViewType.Length - 1), strViewType)
    End Function

    ''' <summary>The contacts of a company for the contact list.</summary>
    Public Function CompanyContactsGetDataset(ByVal lngCompanyID As Long) As DataSet
        Return DbDataset("SELECT [ContactID], [ContactFirstName], [ContactLastName], [ContactPhone], [ContactMobile], [ContactEmail] FROM [xContacts] WHERE [CompanyID] = @p0 ORDER BY [ContactFirstName]", lngCompanyID)
    End Function

    ''' <summary>The attachments of a contact with their type's name.</summary>
    Public Function ContactAttachmentsGetDataset(ByVal lngContactID As Long) As DataSet
        Return DbDataset("SELECT a.[AttachmentID], a.[AttachmentFileName], t.[AttachmentTypeDescription] FROM [xAttachment] a LEFT JOIN [xAttachmentType] t ON t.[AttachmentTypeID] = a.[AttachmentTypeID] WHERE a.[AttachmentForeignID] = @p0 ORDER BY a.[AttachmentID]", lngContactID)
    End Function

    ''' <summary>Deletes the company unless it still has contacts; True when deleted.</summary>
    Public Function CompanyDelete(ByVal lngCompanyID As Long) As Boolean
        If CInt(DbScalar("SELECT COUNT(*) FROM [xContacts] WHERE [CompanyID] = @p0", lngCompanyID)) > 0 Then Return False
        Return DbExecute("DELETE FROM [xCompanies] WHERE [CompanyID] = @p0", lngCompanyID) > 0
    End Function

    ''' <summary>Deletes the contact and its attachment rows unless a call was logged for it; True when deleted.</summary>
    Public Function ContactDelete(ByVal lngContactID As Long) As Boolean
        If CInt(DbScalar("SELECT COUNT(*) FROM [Calls] WHERE [ContactID] = @p0", lngContactID)) > 0 Then Return False
        DbExecute("DELETE FROM [xAttachment] WHERE [AttachmentForeignID] = @p0", lngContactID)
        Return DbExecute("DELETE FROM [xContacts] WHERE [ContactID] = @p0", lngContactID) > 0
    End Function

    ''' <summary>
    ''' Deletes a row of "CallPriority", "CallReferral" or "CallEnquiryType" unless a call uses it
    ''' (its key is the table name and "ID", as in Calls); True when deleted.
    ''' </summary>
    Public Function CallAttributeDelete(ByVal strTable As String, ByVal lngID As Long) As Boolean
        If CInt(DbScalar("SELECT COUNT(*) FROM [Calls] WHERE [" & strTable & "ID] = @p0", lngID)) > 0 Then Return False
        Return DbExecute("DELETE FROM [" & strTable & "] WHERE [" & strTable & "ID] = @p0", lngID) > 0
    End Function

End Module
