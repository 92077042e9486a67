/*
 * Hosts an ActiveX control, identified by its CLSID, inside a Windows Forms `AxHost` and exposes
 * its `IDgnDictExtraction` methods. When the host attaches interfaces, it casts the created
 * control to that interface and keeps it in `ocx`. Every public method first checks `ocx` and
 * throws `InvalidActiveXStateException` naming itself when it is null. Otherwise the method
 * forwards its arguments and returns the control's results untouched, including `out` and `ref`
 * values. The wrapper keeps no other state and enforces no order among the snapshot calls. The
 * file also declares handler delegates and empty args classes, which nothing here raises.
 */
using System;
using System.Windows.Forms;

namespace AxDNSTools {
  // ====================================================================
  // ActiveXControl
  // ====================================================================

  [System.ComponentModel.DesignTimeVisible(true)]
  [System.Windows.Forms.AxHost.ClsidAttribute("{a865a245-fcf7-4ff2-a05b-09faaa8a4e95}")]
  public class AxDgnDictExtraction : System.Windows.Forms.AxHost
  {
    /// <summary>
    /// Stays null until `AttachInterfaces` succeeds. It is the only state the wrapper methods
    /// consult.
    /// </summary>
    private DNSTools.IDgnDictExtraction ocx;

    /// <summary>
    /// The base constructor receives the same CLSID as `ClsidAttribute` above. The host creates the
    /// control from this value, so the two must match.
    /// </summary>
    public AxDgnDictExtraction() : base("a865a245-fcf7-4ff2-a05b-09faaa8a4e95") 
    {
    }

    public virtual void CloseSnapshot() { 
      // This null guard appears in every method. The string identifies the failing method in the
      // exception.
      if (ocx == null) { throw new AxHost.InvalidActiveXStateException("CloseSnapshot", ActiveXInvokeKind.MethodInvoke); }
      ocx.CloseSnapshot();
    }

    /// <summary>
    /// When the guard throws, the `out` parameters are never assigned, so callers must not read
    /// them after catching the exception.
    /// </summary>
    public virtual void GetWordData(Int32 iWordIndex, out Int32 iStartOffsetInText, out Int32 iLengthInText, out Int32 iStartOffsetInWave, out Int32 iEndOffsetInWave, out Int32 iConfidence) { 
      if (ocx == null) { throw new AxHost.InvalidActiveXStateException("GetWordData", ActiveXInvokeKind.MethodInvoke); }
      ocx.GetWordData(iWordIndex, out iStartOffsetInText, out iLengthInText, out iStartOffsetInWave, out iEndOffsetInWave, out iConfidence);
    }

    public virtual DNSTools.IDgnLongLong GetEndingTime() {
      if (ocx == null) { throw new AxHost.InvalidActiveXStateException("GetEndingTime", ActiveXInvokeKind.MethodInvoke); }
      return ocx.GetEndingTime();
    }

    public virtual DNSTools.IDgnLongLong GetBeginningTime() {
      if (ocx == null) { throw new AxHost.InvalidActiveXStateException("GetBeginningTime", ActiveXInvokeKind.MethodInvoke); }
      return ocx.GetBeginningTime();
    }

    /// <summary>
    /// The array goes both ways, so the control may fill the caller's array or replace it with a
    /// new one.
    /// </summary>
    public virtual void GetWave(ref System.Array psabWave) { 
      if (ocx == null) { throw new AxHost.InvalidActiveXStateException("GetWave", ActiveXInvokeKind.MethodInvoke); }
      ocx.GetWave(ref psabWave);
    }

    public virtual void GetNext(out string documentText, out Int32 lWordCount, out Int32 iSpeakerIndex) { 
      if (ocx == null) { throw new AxHost.InvalidActiveXStateException("GetNext", ActiveXInvokeKind.MethodInvoke); }
      ocx.GetNext(out documentText, out lWordCount, out iSpeakerIndex);
    }

    public virtual void GetSpeakerLanguage(Int32 iIndex, out Int32 lLanguageID) { 
      if (ocx == null) { throw new AxHost.InvalidActiveXStateException("GetSpeakerLanguage", ActiveXInvokeKind.MethodInvoke); }
      ocx.GetSpeakerLanguage(iIndex, out lLanguageID);
    }

    public virtual string GetSpeakerName(Int32 iIndex) {
      if (ocx == null) { throw new AxHost.InvalidActiveXStateException("GetSpeakerName", ActiveXInvokeKind.MethodInvoke); }
      return ocx.GetSpeakerName(iIndex);
    }

    /// <summary>
    /// Both counts are unsigned and come straight from the control. A caller looping over them with
    /// `int` indexes must convert them.
    /// </summary>
    public virtual void OpenSnapshot(out UInt32 dwNumberOfBlocks, out UInt32 dwNumberOfSpeakers) { 
      if (ocx == null) { throw new AxHost.InvalidActiveXStateException("OpenSnapshot", ActiveXInvokeKind.MethodInvoke); }
      ocx.OpenSnapshot(out dwNumberOfBlocks, out dwNumberOfSpeakers);
    }

    /// <summary>
    /// `pUnk` is handed over as an untyped object. Its acceptable types and the meaning of
    /// `dwFlags` are decided by the control, not by this wrapper.
    /// </summary>
    public virtual void CreateSnapshotFromObject(object pUnk, UInt32 dwFlags) { 
      if (ocx == null) { throw new AxHost.InvalidActiveXStateException("CreateSnapshotFromObject", ActiveXInvokeKind.MethodInvoke); }
      ocx.CreateSnapshotFromObject(pUnk, dwFlags);
    }

    public virtual void CreateSnapshotFromWindow(Int32 hWnd, UInt32 dwFlags) { 
      if (ocx == null) { throw new AxHost.InvalidActiveXStateException("CreateSnapshotFromWindow", ActiveXInvokeKind.MethodInvoke); }
      ocx.CreateSnapshotFromWindow(hWnd, dwFlags);
    }

    /// <summary>
    /// Any exception from `GetOcx` or from the cast is swallowed, leaving `ocx` null. Every later
    /// call then fails with `InvalidActiveXStateException` instead of the original error.
    /// </summary>
    protected override void AttachInterfaces() 
    {
      try
      {
        ocx = (DNSTools.IDgnDictExtraction)this.GetOcx();
      }
      catch (Exception) 
      {
      }
    }

  }

  // ====================================================================
  // Delegates
  // ====================================================================
  public delegate void _DDgnVCmdEvents_ActionCompleteEventHandler (object sender, _DDgnVCmdEvents_ActionCompleteEvent e);
  /// <summary>
  /// Each of these delegates takes the matching empty args class below. No type in this file raises
  /// events with them.
  /// </summary>
  public delegate void _DDgnVCmdEvents_CommandOtherEventHandler (object sender, _DDgnVCmdEvents_CommandOtherEvent e);
  public delegate void _DDgnVCmdEvents_CommandRecognizeEventHandler (object sender, _DDgnVCmdEvents_CommandRecognizeEvent e);
  public delegate void _DDgnEngineControlEvents_DragonBarStatusChangedEventHandler (object sender, _DDgnEngineControlEvents_DragonBarStatusChangedEvent e);
  public delegate void _DDgnEngineControlEvents_LanguageChangedEventHandler (object sender, _DDgnEngineControlEvents_LanguageChangedEvent e);
  public delegate void _DDgnEngineControlEvents_DialogClosedEventHandler (object sender, _DDgnEngineControlEvents_DialogClosedEvent e);
  public delegate void _DDgnEngineControlEvents_DragonBarCommandTriggeredEventHandler (object sender, _DDgnEngineControlEvents_DragonBarCommandTriggeredEvent e);
  public delegate void _DDgnMicBtnEvents_MicStateEventHandler (object sender, _DDgnMicBtnEvents_MicStateEvent e);
  public delegate void _DDgnMicBtnEvents_VUMeterEventHandler (object sender, _DDgnMicBtnEvents_VUMeterEvent e);
  public delegate void _DDgnDictEditEvents_HotKeyHappenedEventHandler (object sender, _DDgnDictEditEvents_HotKeyHappenedEvent e);
  public delegate void _DDgnDictEditEvents_DoCorrectionEventHandler (object sender, _DDgnDictEditEvents_DoCorrectionEvent e);
  public delegate void _DDgnDictEditEvents_CorrectionStateChangedEventHandler (object sender, _DDgnDictEditEvents_CorrectionStateChangedEvent e);
  public delegate void _DDgnDictEditEvents_PlaybackNoSpeechEventHandler (object sender, _DDgnDictEditEvents_PlaybackNoSpeechEvent e);
  public delegate void _DDgnDictEditEvents_PlaybackNowPlayingEventHandler (object sender, _DDgnDictEditEvents_PlaybackNowPlayingEvent e);

  // ====================================================================
  // Event args (nothing here raises these events)
  // ====================================================================
  public class _DDgnVCmdEvents_ActionCompleteEvent { }
  /// <summary>
  /// These classes have no fields or constructors beyond the default, so they can signal only that
  /// an event occurred, carrying no data.
  /// </summary>
  public class _DDgnVCmdEvents_CommandOtherEvent { }
  public class _DDgnVCmdEvents_CommandRecognizeEvent { }
  public class _DDgnMicBtnEvents_MicStateEvent { }
  public class _DDgnMicBtnEvents_VUMeterEvent { }
  public class _DDgnDictEditEvents_HotKeyHappenedEvent { }
  public class _DDgnDictEditEvents_DoCorrectionEvent { }
  public class _DDgnDictEditEvents_CorrectionStateChangedEvent { }
  public class _DDgnDictEditEvents_PlaybackNoSpeechEvent { }
  public class _DDgnDictEditEvents_PlaybackNowPlayingEvent { }
}
