Imports System.Security.Cryptography

''' <summary>
''' Declares licensing queries and revocations with no shared state or required call order;
''' implementing classes supply all behavior.
''' </summary>
Public Interface LicensingAdaptor

   Function isSynergyActivated() As Boolean

   Function getActivationKey() As String

   ''' <summary>
   ''' ArrayList is untyped, so callers must cast each element themselves.
   ''' </summary>
   Function getLicenseKeys() As ArrayList

   Function getLicenseUser() As String

   Function getLicenseUserFullName() As String

   Function revokeActivationKey() As Boolean

   Function revokeLicenseKey(ByVal strKey As String) As Boolean

   Function revokeKeys(ByVal arrKeys As String()) As Integer

End Interface
