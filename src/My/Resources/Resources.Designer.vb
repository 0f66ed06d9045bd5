Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ZENROVIA.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property addTable() As String
            Get
                Return ResourceManager.GetString("addTable", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ages() As String
            Get
                Return ResourceManager.GetString("ages", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property allAges() As String
            Get
                Return ResourceManager.GetString("allAges", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property allAppraisers() As String
            Get
                Return ResourceManager.GetString("allAppraisers", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property allTests() As String
            Get
                Return ResourceManager.GetString("allTests", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property anyEquipment() As String
            Get
                Return ResourceManager.GetString("anyEquipment", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property appendTo() As String
            Get
                Return ResourceManager.GetString("appendTo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property applyUpgradeCode() As String
            Get
                Return ResourceManager.GetString("applyUpgradeCode", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property appraisal() As String
            Get
                Return ResourceManager.GetString("appraisal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property appraisalNotes() As String
            Get
                Return ResourceManager.GetString("appraisalNotes", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property archiveMessage() As String
            Get
                Return ResourceManager.GetString("archiveMessage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property archiveOldReports() As String
            Get
                Return ResourceManager.GetString("archiveOldReports", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property areYouSure() As String
            Get
                Return ResourceManager.GetString("areYouSure", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property automatically() As String
            Get
                Return ResourceManager.GetString("automatically", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property averageScores() As String
            Get
                Return ResourceManager.GetString("averageScores", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property birthDate() As String
            Get
                Return ResourceManager.GetString("birthDate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property birthdays() As String
            Get
                Return ResourceManager.GetString("birthdays", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property bmi() As String
            Get
                Return ResourceManager.GetString("bmi", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property browseExercises() As String
            Get
                Return ResourceManager.GetString("browseExercises", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cancel() As String
            Get
                Return ResourceManager.GetString("cancel", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property capacity() As String
            Get
                Return ResourceManager.GetString("capacity", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cardError() As String
            Get
                Return ResourceManager.GetString("cardError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cardSuccess() As String
            Get
                Return ResourceManager.GetString("cardSuccess", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cardXDownload() As String
            Get
                Return ResourceManager.GetString("cardXDownload", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property changeAppraiser() As String
            Get
                Return ResourceManager.GetString("changeAppraiser", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property changeDataLocation() As String
            Get
                Return ResourceManager.GetString("changeDataLocation", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property changeDate() As String
            Get
                Return ResourceManager.GetString("changeDate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property changeTable() As String
            Get
                Return ResourceManager.GetString("changeTable", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property checkForUpdate() As String
            Get
                Return ResourceManager.GetString("checkForUpdate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property clientCount() As String
            Get
                Return ResourceManager.GetString("clientCount", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property clientHeader() As String
            Get
                Return ResourceManager.GetString("clientHeader", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property collapse() As String
            Get
                Return ResourceManager.GetString("collapse", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property columns() As String
            Get
                Return ResourceManager.GetString("columns", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property copy() As String
            Get
                Return ResourceManager.GetString("copy", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property coverPage() As String
            Get
                Return ResourceManager.GetString("coverPage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property dataLocation() As String
            Get
                Return ResourceManager.GetString("dataLocation", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property delete() As String
            Get
                Return ResourceManager.GetString("delete", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property deleteOldReports() As String
            Get
                Return ResourceManager.GetString("deleteOldReports", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property deletePreset() As String
            Get
                Return ResourceManager.GetString("deletePreset", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property downloaded() As String
            Get
                Return ResourceManager.GetString("downloaded", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property downloadFreeExercise() As String
            Get
                Return ResourceManager.GetString("downloadFreeExercise", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property downloading() As String
            Get
                Return ResourceManager.GetString("downloading", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property downloadPurchasedExercises() As String
            Get
                Return ResourceManager.GetString("downloadPurchasedExercises", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property downloadUpdate() As String
            Get
                Return ResourceManager.GetString("downloadUpdate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property duplicateName() As String
            Get
                Return ResourceManager.GetString("duplicateName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property edit() As String
            Get
                Return ResourceManager.GetString("edit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property english() As String
            Get
                Return ResourceManager.GetString("english", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property enterAgeRange() As String
            Get
                Return ResourceManager.GetString("enterAgeRange", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property enterName() As String
            Get
                Return ResourceManager.GetString("enterName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property enterNumber() As String
            Get
                Return ResourceManager.GetString("enterNumber", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property enterPassword() As String
            Get
                Return ResourceManager.GetString("enterPassword", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property enterQuestionName() As String
            Get
                Return ResourceManager.GetString("enterQuestionName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property enterScoresLowestHighest() As String
            Get
                Return ResourceManager.GetString("enterScoresLowestHighest", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property exercise() As String
            Get
                Return ResourceManager.GetString("exercise", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property exerciseCount() As String
            Get
                Return ResourceManager.GetString("exerciseCount", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property exerciseImages() As String
            Get
                Return ResourceManager.GetString("exerciseImages", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property expand() As String
            Get
                Return ResourceManager.GetString("expand", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property export() As String
            Get
                Return ResourceManager.GetString("export", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property finished() As String
            Get
                Return ResourceManager.GetString("finished", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property firstName() As String
            Get
                Return ResourceManager.GetString("firstName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property french() As String
            Get
                Return ResourceManager.GetString("french", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property fromAppraisal() As String
            Get
                Return ResourceManager.GetString("fromAppraisal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property fromPreset() As String
            Get
                Return ResourceManager.GetString("fromPreset", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property fromTemplate() As String
            Get
                Return ResourceManager.GetString("fromTemplate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property group() As String
            Get
                Return ResourceManager.GetString("group", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property groups() As String
            Get
                Return ResourceManager.GetString("groups", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property height() As String
            Get
                Return ResourceManager.GetString("height", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property hrMaximumFormula() As String
            Get
                Return ResourceManager.GetString("hrMaximumFormula", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property hrReserveFormula() As String
            Get
                Return ResourceManager.GetString("hrReserveFormula", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property import() As String
            Get
                Return ResourceManager.GetString("import", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property inches() As String
            Get
                Return ResourceManager.GetString("inches", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property individualNames() As String
            Get
                Return ResourceManager.GetString("individualNames", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property individualScores() As String
            Get
                Return ResourceManager.GetString("individualScores", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property invalidEntry() As String
            Get
                Return ResourceManager.GetString("invalidEntry", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property lastName() As String
            Get
                Return ResourceManager.GetString("lastName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property lockData() As String
            Get
                Return ResourceManager.GetString("lockData", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property manually() As String
            Get
                Return ResourceManager.GetString("manually", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property men() As String
            Get
                Return ResourceManager.GetString("men", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property modalities() As String
            Get
                Return ResourceManager.GetString("modalities", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mr() As String
            Get
                Return ResourceManager.GetString("mr", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ms() As String
            Get
                Return ResourceManager.GetString("ms", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property msWordRequired() As String
            Get
                Return ResourceManager.GetString("msWordRequired", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property name() As String
            Get
                Return ResourceManager.GetString("name", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property needInternetConnection() As String
            Get
                Return ResourceManager.GetString("needInternetConnection", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newAppraisal() As String
            Get
                Return ResourceManager.GetString("newAppraisal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newAppraiser() As String
            Get
                Return ResourceManager.GetString("newAppraiser", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newClient() As String
            Get
                Return ResourceManager.GetString("newClient", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newHeading() As String
            Get
                Return ResourceManager.GetString("newHeading", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newObservation() As String
            Get
                Return ResourceManager.GetString("newObservation", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newPreset() As String
            Get
                Return ResourceManager.GetString("newPreset", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newProgram() As String
            Get
                Return ResourceManager.GetString("newProgram", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newQuestion() As String
            Get
                Return ResourceManager.GetString("newQuestion", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newQuestionnaire() As String
            Get
                Return ResourceManager.GetString("newQuestionnaire", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newRating() As String
            Get
                Return ResourceManager.GetString("newRating", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newTemplate() As String
            Get
                Return ResourceManager.GetString("newTemplate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newTest() As String
            Get
                Return ResourceManager.GetString("newTest", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property newVersion() As String
            Get
                Return ResourceManager.GetString("newVersion", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property noPresetsCreated() As String
            Get
                Return ResourceManager.GetString("noPresetsCreated", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property noTemplatesCreated() As String
            Get
                Return ResourceManager.GetString("noTemplatesCreated", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property now() As String
            Get
                Return ResourceManager.GetString("now", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property noYes() As String
            Get
                Return ResourceManager.GetString("noYes", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property observationLayout() As String
            Get
                Return ResourceManager.GetString("observationLayout", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property only() As String
            Get
                Return ResourceManager.GetString("only", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property openReport() As String
            Get
                Return ResourceManager.GetString("openReport", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property openWorksheet() As String
            Get
                Return ResourceManager.GetString("openWorksheet", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property overallRatings() As String
            Get
                Return ResourceManager.GetString("overallRatings", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property overallRatingsIndividualResults() As String
            Get
                Return ResourceManager.GetString("overallRatingsIndividualResults", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property overwrite() As String
            Get
                Return ResourceManager.GetString("overwrite", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property percentiles() As String
            Get
                Return ResourceManager.GetString("percentiles", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property phone() As String
            Get
                Return ResourceManager.GetString("phone", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property pleaseWait() As String
            Get
                Return ResourceManager.GetString("pleaseWait", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property program() As String
            Get
                Return ResourceManager.GetString("program", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property purchaseExercises() As String
            Get
                Return ResourceManager.GetString("purchaseExercises", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property questionLayout() As String
            Get
                Return ResourceManager.GetString("questionLayout", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ratingsOnly() As String
            Get
                Return ResourceManager.GetString("ratingsOnly", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property remove() As String
            Get
                Return ResourceManager.GetString("remove", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rename() As String
            Get
                Return ResourceManager.GetString("rename", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property rows() As String
            Get
                Return ResourceManager.GetString("rows", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property saveNewPreset() As String
            Get
                Return ResourceManager.GetString("saveNewPreset", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property selectClient() As String
            Get
                Return ResourceManager.GetString("selectClient", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property selfReferFormula() As String
            Get
                Return ResourceManager.GetString("selfReferFormula", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property setAppraiserTrainer() As String
            Get
                Return ResourceManager.GetString("setAppraiserTrainer", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property setTemplateLanguage() As String
            Get
                Return ResourceManager.GetString("setTemplateLanguage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property so5s() As String
            Get
                Return ResourceManager.GetString("so5s", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sortClients() As String
            Get
                Return ResourceManager.GetString("sortClients", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property switchLanguage() As String
            Get
                Return ResourceManager.GetString("switchLanguage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property syncFilesLocation() As String
            Get
                Return ResourceManager.GetString("syncFilesLocation", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property synchronize() As String
            Get
                Return ResourceManager.GetString("synchronize", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tableDelete() As String
            Get
                Return ResourceManager.GetString("tableDelete", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property tableKeep() As String
            Get
                Return ResourceManager.GetString("tableKeep", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property templates() As String
            Get
                Return ResourceManager.GetString("templates", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property testLayout() As String
            Get
                Return ResourceManager.GetString("testLayout", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property toCreateTemplate() As String
            Get
                Return ResourceManager.GetString("toCreateTemplate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property toPurchaseExercises() As String
            Get
                Return ResourceManager.GetString("toPurchaseExercises", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property trainingHeartRates() As String
            Get
                Return ResourceManager.GetString("trainingHeartRates", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property unknownBookmark() As String
            Get
                Return ResourceManager.GetString("unknownBookmark", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property unlockData() As String
            Get
                Return ResourceManager.GetString("unlockData", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property updateAvailable() As String
            Get
                Return ResourceManager.GetString("updateAvailable", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property updateDownloaded() As String
            Get
                Return ResourceManager.GetString("updateDownloaded", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property updateMessage() As String
            Get
                Return ResourceManager.GetString("updateMessage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property updateNone() As String
            Get
                Return ResourceManager.GetString("updateNone", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property validNumber() As String
            Get
                Return ResourceManager.GetString("validNumber", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property validRange() As String
            Get
                Return ResourceManager.GetString("validRange", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property viewClients() As String
            Get
                Return ResourceManager.GetString("viewClients", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property weight() As String
            Get
                Return ResourceManager.GetString("weight", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property withTemplate() As String
            Get
                Return ResourceManager.GetString("withTemplate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property women() As String
            Get
                Return ResourceManager.GetString("women", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property word() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("word", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property worksheet1() As String
            Get
                Return ResourceManager.GetString("worksheet1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property worksheet2() As String
            Get
                Return ResourceManager.GetString("worksheet2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property worksheet3() As String
            Get
                Return ResourceManager.GetString("worksheet3", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
