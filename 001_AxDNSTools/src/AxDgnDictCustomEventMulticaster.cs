/*
 * Relays each callback of the COM event interface `_DDgnDictCustomEvents` to the owning
 * `AxDgnDictCustom`. Each callback with data copies its arguments into a mutable event-args
 * object. It passes that object to the matching `RaiseOn…` method on the parent, with the parent
 * as sender. After that call returns, it writes the object's fields back into the `ref`
 * parameters, so whatever the handlers stored reaches the COM caller. Callbacks without data send
 * a plain `EventArgs`. The delegates and args classes below define the handler signatures and the
 * fields that carry values both ways.
 */
using System;

namespace AxDNSTools {
  // ====================================================================
  // EventMulticaster
  // ====================================================================

  public class AxDgnDictCustomEventMulticaster : DNSTools._DDgnDictCustomEvents
  {
    /// <summary>
    /// Receives every raised event and is passed as the sender. The constructor stores it without a
    /// check, so a null parent makes each callback throw `NullReferenceException` at its raise
    /// call.
    /// </summary>
    private AxDgnDictCustom parent;

    public AxDgnDictCustomEventMulticaster(AxDgnDictCustom parent)
    {
      this.parent = parent;
    }

    /// <summary>
    /// `hotKey` arrives by value, so only `handled` goes back. If the caller passes false and a
    /// handler sets `e.handled = true`, the caller sees true.
    /// </summary>
    public virtual void HotKeyHappened(DNSTools.DgnHotKeyHappenedConstants hotKey, ref bool handled) { 
        _DDgnDictCustomEvents_HotKeyHappenedEvent e = new _DDgnDictCustomEvents_HotKeyHappenedEvent(hotKey, handled) ;
        parent.RaiseOnHotKeyHappened(parent, e); 
        handled = e.handled; 
    }
    /// <summary>
    /// Both values go both ways, so a handler can change the reason as well as the handled flag.
    /// </summary>
    public virtual void DoCorrection(ref bool handledCorrection, ref DNSTools.DgnDictationCorrectionReasonConstants reason) { 
        _DDgnDictCustomEvents_DoCorrectionEvent e = new _DDgnDictCustomEvents_DoCorrectionEvent(handledCorrection, reason) ;
        parent.RaiseOnDoCorrection(parent, e); 
        handledCorrection = e.handledCorrection; 
        reason = e.reason; 
    }
    /// <summary>
    /// If the caller passes 3 and a handler sets `e.flags = 1`, the caller's `flags` holds 1 after
    /// return. If no handler writes to it, the 3 comes back unchanged.
    /// </summary>
    public virtual void CorrectionStateChanged(ref int flags) { 
        _DDgnDictCustomEvents_CorrectionStateChangedEvent e = new _DDgnDictCustomEvents_CorrectionStateChangedEvent(flags) ;
        parent.RaiseOnCorrectionStateChanged(parent, e); 
        flags = e.flags; 
    }
    /// <summary>
    /// Carries no data, so a bare `EventArgs` is sent and nothing is copied back. `PlaybackStopped`
    /// and `PlaybackBeginning` below work the same way.
    /// </summary>
    public virtual void TranscriptionStopped() { 
        EventArgs e = new EventArgs() ;
        parent.RaiseOnTranscriptionStopped(parent, e); 
    }
    /// <summary>
    /// `start` and `numChars` are filled into the args first, so any field a handler leaves alone
    /// returns with the caller's own value.
    /// </summary>
    public virtual void PlaybackNoSpeech(ref int start, ref int numChars) { 
        _DDgnDictCustomEvents_PlaybackNoSpeechEvent e = new _DDgnDictCustomEvents_PlaybackNoSpeechEvent(start, numChars) ;
        parent.RaiseOnPlaybackNoSpeech(parent, e); 
        start = e.start; 
        numChars = e.numChars; 
    }
    /// <summary>
    /// Only the reference is copied back. If a handler assigns a different `playInfos` object, the
    /// caller receives that object instead.
    /// </summary>
    public virtual void PlaybackNowPlaying(ref DNSTools.DgnNowPlayingInfos playInfos) { 
        _DDgnDictCustomEvents_PlaybackNowPlayingEvent e = new _DDgnDictCustomEvents_PlaybackNowPlayingEvent(playInfos) ;
        parent.RaiseOnPlaybackNowPlaying(parent, e); 
        playInfos = e.playInfos; 
    }
    public virtual void PlaybackStopped() { 
        EventArgs e = new EventArgs() ;
        parent.RaiseOnPlaybackStopped(parent, e); 
    }
    public virtual void PlaybackBeginning() { 
        EventArgs e = new EventArgs() ;
        parent.RaiseOnPlaybackBeginning(parent, e); 
    }
    /// <summary>
    /// Each of the five values is written to its own `ref` parameter, so the order of the copy-back
    /// lines does not matter. `text` goes back as-is, null included.
    /// </summary>
    public virtual void MakeChanges(ref int start, ref int numChars, ref string text, ref int selStart, ref int selNumChars) { 
        _DDgnDictCustomEvents_MakeChangesEvent e = new _DDgnDictCustomEvents_MakeChangesEvent(start, numChars, text, selStart, selNumChars) ;
        parent.RaiseOnMakeChanges(parent, e); 
        start = e.start; 
        numChars = e.numChars; 
        text = e.text; 
        selStart = e.selStart; 
        selNumChars = e.selNumChars; 
    }
    /// <summary>
    /// All eight outputs are filled from the caller's inputs before the raise call. A handler that
    /// reports changes sets `haveChanges` and whichever range, text or selection fields apply.
    /// Fields it leaves alone return as they came.
    /// </summary>
    public virtual void GetChanges(ref bool haveChanges, ref int start, ref int numChars, ref string text, ref int selStart, ref int selNumChars, ref int visibleStart, ref int visibleNumChars) { 
        _DDgnDictCustomEvents_GetChangesEvent e = new _DDgnDictCustomEvents_GetChangesEvent(haveChanges, start, numChars, text, selStart, selNumChars, visibleStart, visibleNumChars) ;
        parent.RaiseOnGetChanges(parent, e); 
        haveChanges = e.haveChanges; 
        start = e.start; 
        numChars = e.numChars; 
        text = e.text; 
        selStart = e.selStart; 
        selNumChars = e.selNumChars; 
        visibleStart = e.visibleStart; 
        visibleNumChars = e.visibleNumChars; 
    }
  }

  // ====================================================================
  // Delegates
  // ====================================================================
  public delegate void _DDgnDictCustomEvents_HotKeyHappenedEventHandler (object sender, _DDgnDictCustomEvents_HotKeyHappenedEvent e);
  public delegate void _DDgnDictCustomEvents_DoCorrectionEventHandler (object sender, _DDgnDictCustomEvents_DoCorrectionEvent e);
  public delegate void _DDgnDictCustomEvents_CorrectionStateChangedEventHandler (object sender, _DDgnDictCustomEvents_CorrectionStateChangedEvent e);
  public delegate void _DDgnDictCustomEvents_PlaybackNoSpeechEventHandler (object sender, _DDgnDictCustomEvents_PlaybackNoSpeechEvent e);
  public delegate void _DDgnDictCustomEvents_PlaybackNowPlayingEventHandler (object sender, _DDgnDictCustomEvents_PlaybackNowPlayingEvent e);
  public delegate void _DDgnDictCustomEvents_MakeChangesEventHandler (object sender, _DDgnDictCustomEvents_MakeChangesEvent e);
  public delegate void _DDgnDictCustomEvents_GetChangesEventHandler (object sender, _DDgnDictCustomEvents_GetChangesEvent e);

  // ====================================================================
  // Event args
  // ====================================================================
  public class _DDgnDictCustomEvents_GetChangesEvent
  {
    /// <summary>
    /// These fields are public and writable because the multicaster reads them back after raising.
    /// That read-back is the only path by which handler results reach the COM caller.
    /// </summary>
    public bool haveChanges;
    public int start;
    public int numChars;
    public string text;
    public int selStart;
    public int selNumChars;
    public int visibleStart;
    public int visibleNumChars;

    /// <summary>
    /// Copies each argument into its field one to one, with no range checks. Negative or
    /// overlapping offsets pass through unchanged.
    /// </summary>
    public _DDgnDictCustomEvents_GetChangesEvent(bool haveChanges, int start, int numChars, string text, int selStart, int selNumChars, int visibleStart, int visibleNumChars)
    {
      this.haveChanges = haveChanges;
      this.start = start;
      this.numChars = numChars;
      this.text = text;
      this.selStart = selStart;
      this.selNumChars = selNumChars;
      this.visibleStart = visibleStart;
      this.visibleNumChars = visibleNumChars;
    }
  }
  /// <summary>
  /// `handled` is the only field the multicaster reads back. `hotKey` is informational.
  /// </summary>
  public class _DDgnDictCustomEvents_HotKeyHappenedEvent
  {
    public DNSTools.DgnHotKeyHappenedConstants hotKey;
    public bool handled;

    public _DDgnDictCustomEvents_HotKeyHappenedEvent(DNSTools.DgnHotKeyHappenedConstants hotKey, bool handled)
    {
      this.hotKey = hotKey;
      this.handled = handled;
    }
  }

  public class _DDgnDictCustomEvents_DoCorrectionEvent
  {
    public bool handledCorrection;
    public DNSTools.DgnDictationCorrectionReasonConstants reason;

    public _DDgnDictCustomEvents_DoCorrectionEvent(bool handledCorrection, DNSTools.DgnDictationCorrectionReasonConstants reason)
    {
      this.handledCorrection = handledCorrection;
      this.reason = reason;
    }
  }

  public class _DDgnDictCustomEvents_CorrectionStateChangedEvent
  {
    /// <summary>
    /// Kept as a plain `int`. Whatever value the handlers leave is copied back without
    /// interpretation.
    /// </summary>
    public int flags;

    public _DDgnDictCustomEvents_CorrectionStateChangedEvent(int flags)
    {
      this.flags = flags;
    }
  }

  public class _DDgnDictCustomEvents_PlaybackNoSpeechEvent
  {
    public int start;
    public int numChars;

    public _DDgnDictCustomEvents_PlaybackNoSpeechEvent(int start, int numChars)
    {
      this.start = start;
      this.numChars = numChars;
    }
  }

  public class _DDgnDictCustomEvents_PlaybackNowPlayingEvent
  {
    /// <summary>
    /// Holds an object reference, not a copy, so changes a handler makes inside the object are
    /// visible to the caller even without reassigning the field.
    /// </summary>
    public DNSTools.DgnNowPlayingInfos playInfos;

    public _DDgnDictCustomEvents_PlaybackNowPlayingEvent(DNSTools.DgnNowPlayingInfos playInfos)
    {
      this.playInfos = playInfos;
    }
  }

  public class _DDgnDictCustomEvents_MakeChangesEvent
  {
    public int start;
    public int numChars;
    public string text;
    public int selStart;
    public int selNumChars;

    /// <summary>
    /// Field order matches the `MakeChanges` callback's parameter order, which the multicaster
    /// relies on when it builds this object positionally.
    /// </summary>
    public _DDgnDictCustomEvents_MakeChangesEvent(int start, int numChars, string text, int selStart, int selNumChars)
    {
      this.start = start;
      this.numChars = numChars;
      this.text = text;
      this.selStart = selStart;
      this.selNumChars = selNumChars;
    }
  }
}
