// STAND-IN for the speech engine's COM type library (DNSTools). The engine is a host program that
// cannot run here (no engine, no COM under Mono), so this only declares the types that the
// AxDNSTools wrappers use; nothing implements them.
using System;

namespace DNSTools
{
    /// <summary>
    /// These enums have no members here, so their values exist only as casts of numbers, as the
    /// tests use them; the type library's enums name their constants.
    /// </summary>
    public enum DgnEngineUIConstants { }
    public enum DgnDictationSourceConstants { }
    public enum DgnRoamingUserOptionConstants { }
    public enum DgnItnOptionConstants { }
    public enum DgnEngineOptionConstants { }
    public enum DgnCompatibilityModuleConstants { }
    public enum DgnLanguageConstants { }
    public enum DgnDialogConstants { }
    public enum DgnDlgStatusConstants { }
    public enum DgnHotKeyHappenedConstants { }
    public enum DgnDictationCorrectionReasonConstants { }

    /// <summary>
    /// These interfaces declare no members here, unlike the type library's collection and engine
    /// interfaces, so nothing can be called on them.
    /// </summary>
    public interface DgnStrings { }
    public interface DgnNowPlayingInfos { }
    public interface IDgnSpeechEngines { }
    public interface IDgnSpeechEngine { }
    public interface IDgnBar { }
    public interface IDgnLanguageConstantsCollection { }
    public interface IDgnDictationSourceConstantsCollection { }
    public interface IDgnLongLong { }

    /// <summary>The dictation control that AxDgnDictCustom hosts.</summary>
    public interface IDgnDictCustom { }

    public interface IDgnEngine
    {
        DgnStrings Speakers { get; }
        string Speaker { get; set; }
        string Topic { get; set; }
        DgnStrings BaseSpeakerModels { get; }
        DgnStrings BaseTopicModels { get; }
        IDgnSpeechEngines SpeechEngines { get; }
        bool AudioSetupComplete { get; }
        bool SpeakerCalibrated { get; }
        int SpeakerTrainingTime { get; }
        IDgnSpeechEngine SpeechEngine { get; }
        bool SpeakerModified { get; }
        object ISRCentral { get; }
        DgnEngineUIConstants EngineUI { get; set; }
        int AudioQuery { get; }
        bool EngineRunning { get; }
        IDgnBar DragonBar { get; }
        IDgnLanguageConstantsCollection Languages { get; }
        string SpeakerDirectory { get; set; }
        string MyCommandsActiveState { get; set; }
        DgnDictationSourceConstants DictationSource { get; set; }
        string DefaultSpeakerDirectory { get; }
        string MostRecentlyUsedSpeaker { get; }
        bool SpeakerLMECompleted { get; }
        int ImportMyCommands(string fileName, bool vbValidateByDTD);
        void RoamingUserBreakLockNow();
        bool get_SpeakerDictationSourceTrained(object speaker, object dictationSource);
        string get_BaseSpeakerModel(string speaker, DgnDictationSourceConstants dictationSource);
        string get_BaseTopicModel(string speaker, string topic);
        string PromptValue(ref System.Array values, string description, int x, int y);
        void set_RoamingUserOption(DgnRoamingUserOptionConstants option, object value);
        object get_RoamingUserOption(DgnRoamingUserOptionConstants option);
        IDgnDictationSourceConstantsCollection get_DictationSources(object speaker);
        void DictationSourceDelete(DgnDictationSourceConstants dictationSource, object speaker);
        void DictationSourceCreate(DgnDictationSourceConstants dictationSource, object speaker);
        void SpeakerTopicDictationSourceSelect(string speaker, string topic, DgnDictationSourceConstants dictationSource);
        void SpeakerCreateWithDictationSource(string speakerName, DgnDictationSourceConstants dictationSource, string topicBasedOn);
        string DictationSourceNameGet(DgnDictationSourceConstants dictationSource);
        void SpeakerClose();
        DgnStrings get_SpeakersInDirectory(string speakerDirectoryPath);
        void SpeakerExport(string speakerName, string destinationDirectory, object flags);
        void set_ItnOption(DgnItnOptionConstants option, bool enabled);
        bool get_ItnOption(DgnItnOptionConstants option);
        void set_Option(DgnEngineOptionConstants option, object value);
        object get_Option(DgnEngineOptionConstants option);
        void set_CompatibilityModule(DgnCompatibilityModuleConstants eModule, int hWndApp, bool enable);
        bool get_CompatibilityModule(DgnCompatibilityModuleConstants eModule, int hWndApp);
        DgnLanguageConstants get_BaseTopicModelLanguage(string baseTopicModel);
        DgnLanguageConstants get_BaseSpeakerModelLanguage(string baseSpeakerModel);
        DgnLanguageConstants get_SpeakerLanguage(string speaker);
        void DlgShow(DgnDialogConstants dialog, int hWndParent, object data, object flags);
        DgnDlgStatusConstants DlgStatusGet(DgnDialogConstants dialog);
        bool get_SpeakerTrained(object reserved);
        void AudioPop(int key);
        void AudioPushCLSID(string clsid, bool autoPop, ref object ppIUnkAudioFile, ref int key);
        void set_RecogParam(string name, string value);
        string get_RecogParam(string name);
        void set_EngineParam(string regName, string userOrAppName, string valueName, string value);
        string get_EngineParam(string regName, string userOrAppName, string valueName);
        void LogMessage(string messageString);
        void set_GlobalDictationWindowClassSet(string windowClass, bool param0);
        void SpeakerTopicSelect(string speaker, string topic);
        string GetWindowModuleFileName(int hWnd);
        void EngineSelect(IDgnSpeechEngine engine);
        void EditCommandWizard(int hWndParent);
        void NewCommandWizard(int hWndParent);
        void set_GlobalDictation(object hWndApp, bool enable);
        bool get_GlobalDictation(object hWndApp);
        void GetEngineVersion(ref short majorNum, ref short minorNum, ref short buildNum);
        void GetToolsVersion(ref short majorNum, ref short minorNum, ref short buildNum);
        void GeneralTraining(string commandLine);
        void AudioSetupWizard(string commandLine);
        void VocabularyBuilder(string commandLine);
        void TopicDelete(string speaker, string topic);
        void TopicCreate(string speaker, string topic, string topicBasedOn);
        DgnStrings get_Topics(string speaker);
        void SpeakerSave();
        void SpeakerDelete(string speakerName);
        void SpeakerCreate(string speakerName, object speakerBasedOn);
        void UnRegister(bool lockServer);
        void Register(object flags);
    }

    public interface IDgnDictExtraction
    {
        void CloseSnapshot();
        void GetWordData(Int32 iWordIndex, out Int32 iStartOffsetInText, out Int32 iLengthInText, out Int32 iStartOffsetInWave, out Int32 iEndOffsetInWave, out Int32 iConfidence);
        IDgnLongLong GetEndingTime();
        IDgnLongLong GetBeginningTime();
        void GetWave(ref System.Array psabWave);
        void GetNext(out string documentText, out Int32 lWordCount, out Int32 iSpeakerIndex);
        void GetSpeakerLanguage(Int32 iIndex, out Int32 lLanguageID);
        string GetSpeakerName(Int32 iIndex);
        void OpenSnapshot(out UInt32 dwNumberOfBlocks, out UInt32 dwNumberOfSpeakers);
        void CreateSnapshotFromObject(object pUnk, UInt32 dwFlags);
        void CreateSnapshotFromWindow(Int32 hWnd, UInt32 dwFlags);
    }

    public interface _DDgnEngineControlEvents
    {
        void SpeakerClosing();
        void DragonBarCommandTriggered(int command, ref bool handled);
        void DragonBarStatusChanged(int status);
        void LanguageChanged(DgnLanguageConstants language);
        void UtteranceEnd();
        void UtteranceBegin();
        void RecognitionStarting();
        void DialogClosed(DgnDialogConstants dialog, DgnDlgStatusConstants status);
        void TopicChanged();
        void SpeakerChanged();
    }

    public interface _DDgnDictCustomEvents
    {
        void HotKeyHappened(DgnHotKeyHappenedConstants hotKey, ref bool handled);
        void DoCorrection(ref bool handledCorrection, ref DgnDictationCorrectionReasonConstants reason);
        void CorrectionStateChanged(ref int flags);
        void TranscriptionStopped();
        void PlaybackNoSpeech(ref int start, ref int numChars);
        void PlaybackNowPlaying(ref DgnNowPlayingInfos playInfos);
        void PlaybackStopped();
        void PlaybackBeginning();
        void MakeChanges(ref int start, ref int numChars, ref string text, ref int selStart, ref int selNumChars);
        void GetChanges(ref bool haveChanges, ref int start, ref int numChars, ref string text, ref int selStart, ref int selNumChars, ref int visibleStart, ref int visibleNumChars);
    }
}
