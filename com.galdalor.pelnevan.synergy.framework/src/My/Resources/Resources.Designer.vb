Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("com.galdalor.sepo.synergy.framework.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Cancel48x48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cancel48x48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CapacityModeling16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CapacityModeling16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CapacityModeling32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CapacityModeling32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The E-Series Solution passes all checkpoints..
        '''</summary>
        Friend ReadOnly Property CERT_LEVEL_BRONZE() As String
            Get
                Return ResourceManager.GetString("CERT_LEVEL_BRONZE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Environment Goal passed.
        '''</summary>
        Friend ReadOnly Property CERT_LEVEL_GOLD() As String
            Get
                Return ResourceManager.GetString("CERT_LEVEL_GOLD", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The E-Series Solution fails one or more checkpoints.
        '''</summary>
        Friend ReadOnly Property CERT_LEVEL_NONE() As String
            Get
                Return ResourceManager.GetString("CERT_LEVEL_NONE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Workload and growth Goals passed..
        '''</summary>
        Friend ReadOnly Property CERT_LEVEL_SILVER() As String
            Get
                Return ResourceManager.GetString("CERT_LEVEL_SILVER", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EnvModeling16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EnvModeling16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EnvModeling32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EnvModeling32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICO_SOLUTION_16() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICO_SOLUTION_16", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICO_SOLUTION_32() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICO_SOLUTION_32", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property IMG_CHECK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IMG_CHECK", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property IMG_CLEAR_CHECK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IMG_CLEAR_CHECK", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property IMG_IMPORT_SOLUTION() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IMG_IMPORT_SOLUTION", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property IMG_PRINT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IMG_PRINT", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property IMG_PUBLISH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IMG_PUBLISH", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property IMG_SAVE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IMG_SAVE", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Key() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Key", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The path &apos;{0}&apos; contains a &apos;My Portfolio&apos; that is not in the recognized format..
        '''</summary>
        Friend ReadOnly Property MSG_CANT_LOAD_MY_PORTFOLIO_INVALID() As String
            Get
                Return ResourceManager.GetString("MSG_CANT_LOAD_MY_PORTFOLIO_INVALID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The file &apos;SolutionExplorer.xml&apos; is missing from the path &apos;{0}&apos;..
        '''</summary>
        Friend ReadOnly Property MSG_CANT_LOAD_MY_PORTFOLIO_MISSING() As String
            Get
                Return ResourceManager.GetString("MSG_CANT_LOAD_MY_PORTFOLIO_MISSING", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to This Solution has already been published..
        '''</summary>
        Friend ReadOnly Property MSG_CANT_PUBLISH_AGAIN() As String
            Get
                Return ResourceManager.GetString("MSG_CANT_PUBLISH_AGAIN", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to One or more changes made to the Solution may have changed the Solution to a different certification level. Would you like to continue and update the Solution to reflect the new certification state?.
        '''</summary>
        Friend ReadOnly Property MSG_CHANGED_SOLUTION_STATE() As String
            Get
                Return ResourceManager.GetString("MSG_CHANGED_SOLUTION_STATE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The import will potentially overwrite items in {0}.
        '''
        '''Do you wish to proceed?.
        '''</summary>
        Friend ReadOnly Property MSG_CONFIRM_IMPORT() As String
            Get
                Return ResourceManager.GetString("MSG_CONFIRM_IMPORT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to This Solution and its references will be published to the centralized Synergy relational database and will not be editable by users when published. Your corporate validated back end data will be used to overlay default SPEED data if the E-Series Solution is modified. If an update is required, you will need to re-publish and back end data will be overlaid. If assigned to an environment, the inputs will follow the overlaid environment.
        '''
        '''Proceed with Publishing of this [se [rest of string was truncated]&quot;;.
        '''</summary>
        Friend ReadOnly Property MSG_CONFIRM_PUBLISH() As String
            Get
                Return ResourceManager.GetString("MSG_CONFIRM_PUBLISH", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The file association with Synergy file extension has been changed by another instance of Synergy. Please close and restart Synergy..
        '''</summary>
        Friend ReadOnly Property MSG_FILE_ASSOCIATIONS_CHANGED() As String
            Get
                Return ResourceManager.GetString("MSG_FILE_ASSOCIATIONS_CHANGED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to An error occurred while importing data into the {0}.
        '''</summary>
        Friend ReadOnly Property MSG_IMPORT_DATA_CONFLICT() As String
            Get
                Return ResourceManager.GetString("MSG_IMPORT_DATA_CONFLICT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &apos;{0}&apos; is not a valid {1} file..
        '''</summary>
        Friend ReadOnly Property MSG_IMPORT_INVALID_FILE() As String
            Get
                Return ResourceManager.GetString("MSG_IMPORT_INVALID_FILE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The imported solution conflicts with another solution in the current Synergy data.
        '''
        '''Do you wish to overwrite the existing solution?.
        '''</summary>
        Friend ReadOnly Property MSG_IMPORT_SOLUTION_CONFLICT() As String
            Get
                Return ResourceManager.GetString("MSG_IMPORT_SOLUTION_CONFLICT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The current Synergy activation is no longer valid. Obtain updated Synergy software and activation code. Synergy will now close..
        '''</summary>
        Friend ReadOnly Property MSG_INVALID_LICENSE() As String
            Get
                Return ResourceManager.GetString("MSG_INVALID_LICENSE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The current Synergy license is valid for %1 more days. To obtain updated licenses, contact local logistics.
        '''</summary>
        Friend ReadOnly Property MSG_LICENSE_EXPIRE_WARNING() As String
            Get
                Return ResourceManager.GetString("MSG_LICENSE_EXPIRE_WARNING", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Search returned multiple results, please refine you search criteria. &apos;WWID&apos; numeric values and &apos;Tenant&apos; values are not supported..
        '''</summary>
        Friend ReadOnly Property MSG_MULTIPLE_PLUGIN_RESULTS() As String
            Get
                Return ResourceManager.GetString("MSG_MULTIPLE_PLUGIN_RESULTS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to One or more errors have occurred. Check the file ( [rest of string was truncated]&quot;;.
        '''</summary>
        Friend ReadOnly Property MSG_PUBLISH_FAILED() As String
            Get
                Return ResourceManager.GetString("MSG_PUBLISH_FAILED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The environment(s) within this Solution cannot be published due to an invalid Gold record. Please fix Gold record in previous environment to publish..
        '''</summary>
        Friend ReadOnly Property MSG_PUBLISH_FAILED_NET() As String
            Get
                Return ResourceManager.GetString("MSG_PUBLISH_FAILED_NET", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The Solution was not successfully published. Check the file &apos;Publish.log&apos; for details. Would you like to have it open now?.
        '''</summary>
        Friend ReadOnly Property MSG_PUBLISH_FAILED_UNKNOWN() As String
            Get
                Return ResourceManager.GetString("MSG_PUBLISH_FAILED_UNKNOWN", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The currently unsaved &apos;My Portfolio&apos; will be saved to the activation folder prior to publishing..
        '''</summary>
        Friend ReadOnly Property MSG_PUBLISH_SAVE_PORTFOLIO() As String
            Get
                Return ResourceManager.GetString("MSG_PUBLISH_SAVE_PORTFOLIO", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to This Solution has successfully been published..
        '''</summary>
        Friend ReadOnly Property MSG_PUBLISH_SUCCEEDED() As String
            Get
                Return ResourceManager.GetString("MSG_PUBLISH_SUCCEEDED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to WARNING: Please confirm completeness and accuracy to an eSeries Solution prior to publishing. Input all upfront inputs and Environment Goals for datacenter(s). Plan a minimum of 24 hours to complete..
        '''</summary>
        Friend ReadOnly Property MSG_PUBLISH_WARNING() As String
            Get
                Return ResourceManager.GetString("MSG_PUBLISH_WARNING", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Saving File. Please Wait....... (if the save takes more than 2 minutes, please contact us).
        '''</summary>
        Friend ReadOnly Property MSG_SAVING_WAIT() As String
            Get
                Return ResourceManager.GetString("MSG_SAVING_WAIT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property My_Portfolio_128x128() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("My_Portfolio_128x128", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property My_Portfolio_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("My_Portfolio_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property My_Portfolio_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("My_Portfolio_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property My_Portfolio_48x48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("My_Portfolio_48x48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property My_Portfolio_64x64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("My_Portfolio_64x64", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OK48x48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OK48x48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Reference_128x128() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Reference_128x128", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Reference_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Reference_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Reference_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Reference_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Reference_48x48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Reference_48x48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Reference_64x64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Reference_64x64", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot Load &apos;My Portfolio&apos;.
        '''</summary>
        Friend ReadOnly Property TITLE_CANT_LOAD_MY_PORTFOLIO() As String
            Get
                Return ResourceManager.GetString("TITLE_CANT_LOAD_MY_PORTFOLIO", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cannot Publish Solution.
        '''</summary>
        Friend ReadOnly Property TITLE_CANT_PUBLISH_AGAIN() As String
            Get
                Return ResourceManager.GetString("TITLE_CANT_PUBLISH_AGAIN", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Changed Solution State.
        '''</summary>
        Friend ReadOnly Property TITLE_CHANGED_SOLUTION_STATE() As String
            Get
                Return ResourceManager.GetString("TITLE_CHANGED_SOLUTION_STATE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Confirm Import.
        '''</summary>
        Friend ReadOnly Property TITLE_CONFIRM_IMPORT() As String
            Get
                Return ResourceManager.GetString("TITLE_CONFIRM_IMPORT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Confirm Publish.
        '''</summary>
        Friend ReadOnly Property TITLE_CONFIRM_PUBLISH() As String
            Get
                Return ResourceManager.GetString("TITLE_CONFIRM_PUBLISH", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to File Associations Changed.
        '''</summary>
        Friend ReadOnly Property TITLE_FILE_ASSOCIATIONS_CHANGED() As String
            Get
                Return ResourceManager.GetString("TITLE_FILE_ASSOCIATIONS_CHANGED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Import Data Conflict.
        '''</summary>
        Friend ReadOnly Property TITLE_IMPORT_DATA_CONFLICT() As String
            Get
                Return ResourceManager.GetString("TITLE_IMPORT_DATA_CONFLICT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Invalid Import File.
        '''</summary>
        Friend ReadOnly Property TITLE_IMPORT_INVALID_FILE() As String
            Get
                Return ResourceManager.GetString("TITLE_IMPORT_INVALID_FILE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Solution Conflict.
        '''</summary>
        Friend ReadOnly Property TITLE_IMPORT_SOLUTION_CONFLICT() As String
            Get
                Return ResourceManager.GetString("TITLE_IMPORT_SOLUTION_CONFLICT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Invalid License.
        '''</summary>
        Friend ReadOnly Property TITLE_INVALID_LICENSE() As String
            Get
                Return ResourceManager.GetString("TITLE_INVALID_LICENSE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to License Will Expire.
        '''</summary>
        Friend ReadOnly Property TITLE_LICENSE_EXPIRE_WARNING() As String
            Get
                Return ResourceManager.GetString("TITLE_LICENSE_EXPIRE_WARNING", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Multiple Results.
        '''</summary>
        Friend ReadOnly Property TITLE_MULTIPLE_PLUGIN_RESULTS() As String
            Get
                Return ResourceManager.GetString("TITLE_MULTIPLE_PLUGIN_RESULTS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Publish Failed.
        '''</summary>
        Friend ReadOnly Property TITLE_PUBLISH_FAILED() As String
            Get
                Return ResourceManager.GetString("TITLE_PUBLISH_FAILED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Save Portfolio Before Publish.
        '''</summary>
        Friend ReadOnly Property TITLE_PUBLISH_SAVE_PORTFOLIO() As String
            Get
                Return ResourceManager.GetString("TITLE_PUBLISH_SAVE_PORTFOLIO", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Publish Complete.
        '''</summary>
        Friend ReadOnly Property TITLE_PUBLISH_SUCCEEDED() As String
            Get
                Return ResourceManager.GetString("TITLE_PUBLISH_SUCCEEDED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Publish Alert.
        '''</summary>
        Friend ReadOnly Property TITLE_PUBLISH_WARNING() As String
            Get
                Return ResourceManager.GetString("TITLE_PUBLISH_WARNING", resourceCulture)
            End Get
        End Property

    End Module
End Namespace
