Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class Tooltips

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("GCD.Tooltips", GetType(Tooltips).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property errDirectory() As String
            Get
                Return ResourceManager.GetString("errDirectory", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errDoDName() As String
            Get
                Return ResourceManager.GetString("errDoDName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errIdentify() As String
            Get
                Return ResourceManager.GetString("errIdentify", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errMaskSelection() As String
            Get
                Return ResourceManager.GetString("errMaskSelection", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errMissingDEMSource() As String
            Get
                Return ResourceManager.GetString("errMissingDEMSource", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrMissingName() As String
            Get
                Return ResourceManager.GetString("ErrMissingName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errMissingNewDEM() As String
            Get
                Return ResourceManager.GetString("errMissingNewDEM", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrMissingOldDEM() As String
            Get
                Return ResourceManager.GetString("ErrMissingOldDEM", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errMissingType() As String
            Get
                Return ResourceManager.GetString("errMissingType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errOldNewDEM() As String
            Get
                Return ResourceManager.GetString("errOldNewDEM", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errProjectDir() As String
            Get
                Return ResourceManager.GetString("errProjectDir", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errProjectName() As String
            Get
                Return ResourceManager.GetString("errProjectName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errProjectXML() As String
            Get
                Return ResourceManager.GetString("errProjectXML", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrSameDEM() As String
            Get
                Return ResourceManager.GetString("ErrSameDEM", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errSingleSelection() As String
            Get
                Return ResourceManager.GetString("errSingleSelection", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errXML() As String
            Get
                Return ResourceManager.GetString("errXML", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property errXMLExists() As String
            Get
                Return ResourceManager.GetString("errXMLExists", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property promptErrorComplete() As String
            Get
                Return ResourceManager.GetString("promptErrorComplete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpAddAS() As String
            Get
                Return ResourceManager.GetString("ttpAddAS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpAddAStoMap() As String
            Get
                Return ResourceManager.GetString("ttpAddAStoMap", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpAddError() As String
            Get
                Return ResourceManager.GetString("ttpAddError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpAddFIS() As String
            Get
                Return ResourceManager.GetString("ttpAddFIS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpAddUncertainty() As String
            Get
                Return ResourceManager.GetString("ttpAddUncertainty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBayesian() As String
            Get
                Return ResourceManager.GetString("ttpBayesian", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBrowseClip() As String
            Get
                Return ResourceManager.GetString("ttpBrowseClip", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBrowseFile() As String
            Get
                Return ResourceManager.GetString("ttpBrowseFile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBrowseGrid() As String
            Get
                Return ResourceManager.GetString("ttpBrowseGrid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBrowseHard() As String
            Get
                Return ResourceManager.GetString("ttpBrowseHard", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBrowseMask() As String
            Get
                Return ResourceManager.GetString("ttpBrowseMask", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBrowsePoints() As String
            Get
                Return ResourceManager.GetString("ttpBrowsePoints", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBrowseSoft() As String
            Get
                Return ResourceManager.GetString("ttpBrowseSoft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBudgetFormBtnBrowseMask() As String
            Get
                Return ResourceManager.GetString("ttpBudgetFormBtnBrowseMask", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBudgetFormBtnCalculate() As String
            Get
                Return ResourceManager.GetString("ttpBudgetFormBtnCalculate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBudgetFormCboIdentify() As String
            Get
                Return ResourceManager.GetString("ttpBudgetFormCboIdentify", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBudgetFormCboMaskValues() As String
            Get
                Return ResourceManager.GetString("ttpBudgetFormCboMaskValues", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBudgetFormChkLegend() As String
            Get
                Return ResourceManager.GetString("ttpBudgetFormChkLegend", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBudgetSegregationFormBtnExcelResults() As String
            Get
                Return ResourceManager.GetString("ttpBudgetSegregationFormBtnExcelResults", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBudgetSegregationFormBtnReset() As String
            Get
                Return ResourceManager.GetString("ttpBudgetSegregationFormBtnReset", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBudgetSegregationFormBtnResults() As String
            Get
                Return ResourceManager.GetString("ttpBudgetSegregationFormBtnResults", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpBudgetSegregatoinFormBtnDone() As String
            Get
                Return ResourceManager.GetString("ttpBudgetSegregatoinFormBtnDone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCancel() As String
            Get
                Return ResourceManager.GetString("ttpCancel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCboClip() As String
            Get
                Return ResourceManager.GetString("ttpCboClip", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCboHard() As String
            Get
                Return ResourceManager.GetString("ttpCboHard", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCboSoft() As String
            Get
                Return ResourceManager.GetString("ttpCboSoft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelBtnBrowseOutput() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelBtnBrowseOutput", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelBtnCoherenceProperties() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelBtnCoherenceProperties", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelBtnLoad() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelBtnLoad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelBtnReset() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelBtnReset", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelBtnSave() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelBtnSave", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelBtnSummaryXML() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelBtnSummaryXML", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelCboNewError() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelCboNewError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelCboNewSurvey() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelCboNewSurvey", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelCboOldError() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelCboOldError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelCboOldSurvey() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelCboOldSurvey", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelchkBayesianProbability() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelchkBayesianProbability", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelNudProbability() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelNudProbability", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelRdoProbability() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelRdoProbability", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelRdoPropogated() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelRdoPropogated", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelRdoSimple() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelRdoSimple", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCDPanelTxtName() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelTxtName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpChkBreaks() As String
            Get
                Return ResourceManager.GetString("ttpChkBreaks", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpChkClip() As String
            Get
                Return ResourceManager.GetString("ttpChkClip", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpCliptxt() As String
            Get
                Return ResourceManager.GetString("ttpCliptxt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpComboDoD() As String
            Get
                Return ResourceManager.GetString("ttpComboDoD", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpComboMask1() As String
            Get
                Return ResourceManager.GetString("ttpComboMask1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpComboMask2() As String
            Get
                Return ResourceManager.GetString("ttpComboMask2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpComboSimple() As String
            Get
                Return ResourceManager.GetString("ttpComboSimple", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpConcaveHullFormAuto() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormAuto", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpConcaveHullFormBoundingMethod() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormBoundingMethod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpConcaveHullFormBPBrowseOutput() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormBPBrowseOutput", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpConcaveHullFormBPBrowsePoints() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormBPBrowsePoints", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpConcaveHullFormBPOutput() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormBPOutput", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpConcaveHullFormBPPoints() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormBPPoints", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpConcaveHullFormDistance() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormDistance", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpConcaveHullFormInPoints() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormInPoints", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpConcaveHullFormUser() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormUser", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpDeleteAS() As String
            Get
                Return ResourceManager.GetString("ttpDeleteAS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpDeleteError() As String
            Get
                Return ResourceManager.GetString("ttpDeleteError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpDeleteFIS() As String
            Get
                Return ResourceManager.GetString("ttpDeleteFIS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpDeleteUncertainty() As String
            Get
                Return ResourceManager.GetString("ttpDeleteUncertainty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpDEMLayer() As String
            Get
                Return ResourceManager.GetString("ttpDEMLayer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpDoDMask() As String
            Get
                Return ResourceManager.GetString("ttpDoDMask", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpDoDName() As String
            Get
                Return ResourceManager.GetString("ttpDoDName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpEditFIS() As String
            Get
                Return ResourceManager.GetString("ttpEditFIS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpEditFISFormBtnEdit() As String
            Get
                Return ResourceManager.GetString("ttpEditFISFormBtnEdit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpEditFISFormBtnOK() As String
            Get
                Return ResourceManager.GetString("ttpEditFISFormBtnOK", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpEditFISFormBtnSave() As String
            Get
                Return ResourceManager.GetString("ttpEditFISFormBtnSave", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpEditFISFormBtnSaveAs() As String
            Get
                Return ResourceManager.GetString("ttpEditFISFormBtnSaveAs", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpElevationThresh() As String
            Get
                Return ResourceManager.GetString("ttpElevationThresh", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpErrorGrid() As String
            Get
                Return ResourceManager.GetString("ttpErrorGrid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpErrorName() As String
            Get
                Return ResourceManager.GetString("ttpErrorName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpExcel() As String
            Get
                Return ResourceManager.GetString("ttpExcel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpFilter() As String
            Get
                Return ResourceManager.GetString("ttpFilter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpFISRadio() As String
            Get
                Return ResourceManager.GetString("ttpFISRadio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpHardtxt() As String
            Get
                Return ResourceManager.GetString("ttpHardtxt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpHelp() As String
            Get
                Return ResourceManager.GetString("ttpHelp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpHistogramUncertainty() As String
            Get
                Return ResourceManager.GetString("ttpHistogramUncertainty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpMapUncertainty() As String
            Get
                Return ResourceManager.GetString("ttpMapUncertainty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpMultiRadio() As String
            Get
                Return ResourceManager.GetString("ttpMultiRadio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpNewDEM() As String
            Get
                Return ResourceManager.GetString("ttpNewDEM", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpNewError() As String
            Get
                Return ResourceManager.GetString("ttpNewError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpNewProjectFormBtnLoadProj() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormBtnLoadProj", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpNewProjectFormBtnLoadXML() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormBtnLoadXML", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpNewProjectFormBtnOk() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormBtnOk", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpNewProjectFormTxtDescription() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormTxtDescription", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpNewProjectFormTxtName() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormTxtName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpNewProjectFormTxtProjectDir() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormTxtProjectDir", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpNewProjectFormTxtXml() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormTxtXml", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpNoUncertainty() As String
            Get
                Return ResourceManager.GetString("ttpNoUncertainty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOldDEM() As String
            Get
                Return ResourceManager.GetString("ttpOldDEM", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOldError() As String
            Get
                Return ResourceManager.GetString("ttpOldError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormAddSurveyType() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormAddSurveyType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormAddSurveyTypeAddInLayersToMap() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormAddSurveyTypeAddInLayersToMap", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormAddSurveyTypeAddLayersToMap() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormAddSurveyTypeAddLayersToMap", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormBrowseWorkspace() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormBrowseWorkspace", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormCboFormat() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormCboFormat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormClearOnStart() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormClearOnStart", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormClearWorkspace() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormClearWorkspace", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormDeleteSurveyType() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormDeleteSurveyType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormNumPrecision() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormNumPrecision", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormRdoDefault() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormRdoDefault", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormRdoUserDefined() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormRdoUserDefined", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormSettingSurveyType() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormSettingSurveyType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormSurveyTypeError() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormSurveyTypeError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpOptionsFormSurveyTypeText() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormSurveyTypeText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpPCBrowseOut() As String
            Get
                Return ResourceManager.GetString("ttpPCBrowseOut", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpPCCellsize() As String
            Get
                Return ResourceManager.GetString("ttpPCCellsize", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpPCElevation() As String
            Get
                Return ResourceManager.GetString("ttpPCElevation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpPCOut() As String
            Get
                Return ResourceManager.GetString("ttpPCOut", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpPCPoints() As String
            Get
                Return ResourceManager.GetString("ttpPCPoints", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpPointstxt() As String
            Get
                Return ResourceManager.GetString("ttpPointstxt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpPolyMask() As String
            Get
                Return ResourceManager.GetString("ttpPolyMask", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpPrimary() As String
            Get
                Return ResourceManager.GetString("ttpPrimary", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpPrimIntxt() As String
            Get
                Return ResourceManager.GetString("ttpPrimIntxt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpPrimtxt() As String
            Get
                Return ResourceManager.GetString("ttpPrimtxt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpProbability() As String
            Get
                Return ResourceManager.GetString("ttpProbability", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpProbabilityThresh() As String
            Get
                Return ResourceManager.GetString("ttpProbabilityThresh", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpPropagatedThresh() As String
            Get
                Return ResourceManager.GetString("ttpPropagatedThresh", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpPropogated() As String
            Get
                Return ResourceManager.GetString("ttpPropogated", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpRadioCod() As String
            Get
                Return ResourceManager.GetString("ttpRadioCod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpRadioSimple() As String
            Get
                Return ResourceManager.GetString("ttpRadioSimple", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSecondary() As String
            Get
                Return ResourceManager.GetString("ttpSecondary", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSectIntxt() As String
            Get
                Return ResourceManager.GetString("ttpSectIntxt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSectxt() As String
            Get
                Return ResourceManager.GetString("ttpSectxt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSettingsAS() As String
            Get
                Return ResourceManager.GetString("ttpSettingsAS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSettingsError() As String
            Get
                Return ResourceManager.GetString("ttpSettingsError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSettingsUncertainty() As String
            Get
                Return ResourceManager.GetString("ttpSettingsUncertainty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSimple() As String
            Get
                Return ResourceManager.GetString("ttpSimple", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSofttxt() As String
            Get
                Return ResourceManager.GetString("ttpSofttxt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSpatialRadio() As String
            Get
                Return ResourceManager.GetString("ttpSpatialRadio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurfaceFolder() As String
            Get
                Return ResourceManager.GetString("ttpSurfaceFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurfaceLayer() As String
            Get
                Return ResourceManager.GetString("ttpSurfaceLayer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurfacePropertiesDensity() As String
            Get
                Return ResourceManager.GetString("ttpSurfacePropertiesDensity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurfacePropertiesSlope() As String
            Get
                Return ResourceManager.GetString("ttpSurfacePropertiesSlope", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurfaceType() As String
            Get
                Return ResourceManager.GetString("ttpSurfaceType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyLibraryAddSurvey() As String
            Get
                Return ResourceManager.GetString("ttpSurveyLibraryAddSurvey", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyLibraryAddtoMapSurvey() As String
            Get
                Return ResourceManager.GetString("ttpSurveyLibraryAddtoMapSurvey", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyLibraryCopySurvey() As String
            Get
                Return ResourceManager.GetString("ttpSurveyLibraryCopySurvey", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyLibraryDeleteSurvey() As String
            Get
                Return ResourceManager.GetString("ttpSurveyLibraryDeleteSurvey", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyLibrarySettingsSurvey() As String
            Get
                Return ResourceManager.GetString("ttpSurveyLibrarySettingsSurvey", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyPropertiesBrowseFile() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesBrowseFile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyPropertiesBrowseMask() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesBrowseMask", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyPropertiesDEMSurveyDate() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesDEMSurveyDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyPropertiesDEMSurveyName() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesDEMSurveyName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyPropertiesIdentifierField() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesIdentifierField", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyPropertiesMultiMethod() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesMultiMethod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyPropertiesSingleCombo() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesSingleCombo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyPropertiesSingleMethod() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesSingleMethod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyPropertiesTxtFolder() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesTxtFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyPropertiesTxtMask() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesTxtMask", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpSurveyPropertiesTxtName() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesTxtName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpUncertaintyName() As String
            Get
                Return ResourceManager.GetString("ttpUncertaintyName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ttpUserRadio() As String
            Get
                Return ResourceManager.GetString("ttpUserRadio", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
