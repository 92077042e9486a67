/*
 * Turns each call the engine control makes on its COM event interface into a call of the matching
 * RaiseOn method of AxDgnEngineControl. Every method builds an args object from its parameters, or
 * a plain EventArgs where there are none. It passes the parent as the sender, so handlers see the
 * .NET control rather than this relay. Only DragonBarCommandTriggered has a ref parameter, and it
 * copies the handler's answer back after the event returns. The args classes below hold the values
 * as public fields that handlers read and write.
 */
using System;

namespace AxDNSTools {
  // ====================================================================
  // EventMulticaster
  // ====================================================================

  /// <summary>
  /// Relays the engine control's events to AxDgnEngineControl with the control as sender, and
  /// copies edited ref values back to the engine.
  /// </summary>
  public class AxDgnEngineControlEventMulticaster : DNSTools._DDgnEngineControlEvents
  {
    /// <summary>
    /// The control these events are relayed to, set once by the constructor; a relay built with
    /// null throws NullReferenceException at its first event.
    /// </summary>
    private AxDgnEngineControl parent;

    public AxDgnEngineControlEventMulticaster(AxDgnEngineControl parent)
    {
      this.parent = parent;
    }

    public virtual void SpeakerClosing() { 
        EventArgs e = new EventArgs() ;
        parent.RaiseOnSpeakerClosing(parent, e); 
    }
    /// <summary>
    /// The order matters: the handler runs first and may set e.handled, and only afterwards is that
    /// field written to the ref parameter, which is how the engine learns the command was taken.
    /// For example, command 7 with a handler that sets handled when command is 7 returns true to
    /// the engine.
    /// </summary>
    public virtual void DragonBarCommandTriggered(int command, ref bool handled) { 
        _DDgnEngineControlEvents_DragonBarCommandTriggeredEvent e = new _DDgnEngineControlEvents_DragonBarCommandTriggeredEvent(command, handled) ;
        parent.RaiseOnDragonBarCommandTriggered(parent, e); 
        handled = e.handled; 
    }
    public virtual void DragonBarStatusChanged(int status) { 
        _DDgnEngineControlEvents_DragonBarStatusChangedEvent e = new _DDgnEngineControlEvents_DragonBarStatusChangedEvent(status) ;
        parent.RaiseOnDragonBarStatusChanged(parent, e); 
    }
    public virtual void LanguageChanged(DNSTools.DgnLanguageConstants language) { 
        _DDgnEngineControlEvents_LanguageChangedEvent e = new _DDgnEngineControlEvents_LanguageChangedEvent(language) ;
        parent.RaiseOnLanguageChanged(parent, e); 
    }
    public virtual void UtteranceEnd() { 
        EventArgs e = new EventArgs() ;
        parent.RaiseOnUtteranceEnd(parent, e); 
    }
    public virtual void UtteranceBegin() { 
        EventArgs e = new EventArgs() ;
        parent.RaiseOnUtteranceBegin(parent, e); 
    }
    public virtual void RecognitionStarting() { 
        EventArgs e = new EventArgs() ;
        parent.RaiseOnRecognitionStarting(parent, e); 
    }
    public virtual void DialogClosed(DNSTools.DgnDialogConstants dialog, DNSTools.DgnDlgStatusConstants status) { 
        _DDgnEngineControlEvents_DialogClosedEvent e = new _DDgnEngineControlEvents_DialogClosedEvent(dialog, status) ;
        parent.RaiseOnDialogClosed(parent, e); 
    }
    public virtual void TopicChanged() { 
        EventArgs e = new EventArgs() ;
        parent.RaiseOnTopicChanged(parent, e); 
    }
    public virtual void SpeakerChanged() { 
        EventArgs e = new EventArgs() ;
        parent.RaiseOnSpeakerChanged(parent, e); 
    }
  }

  // ====================================================================
  // Event args
  // ====================================================================
  public class _DDgnEngineControlEvents_DragonBarCommandTriggeredEvent
  {
    /// <summary>
    /// These are fields, not properties, so a handler assigns handled directly and the relay reads
    /// the same field back once the event returns.
    /// </summary>
    public int command;
    public bool handled;

    public _DDgnEngineControlEvents_DragonBarCommandTriggeredEvent(int command, bool handled)
    {
      this.command = command;
      this.handled = handled;
    }
  }

  public class _DDgnEngineControlEvents_DragonBarStatusChangedEvent
  {
    public int status;

    public _DDgnEngineControlEvents_DragonBarStatusChangedEvent(int status)
    {
      this.status = status;
    }
  }

  public class _DDgnEngineControlEvents_LanguageChangedEvent
  {
    public DNSTools.DgnLanguageConstants language;

    public _DDgnEngineControlEvents_LanguageChangedEvent(DNSTools.DgnLanguageConstants language)
    {
      this.language = language;
    }
  }

  public class _DDgnEngineControlEvents_DialogClosedEvent
  {
    public DNSTools.DgnDialogConstants dialog;
    public DNSTools.DgnDlgStatusConstants status;

    public _DDgnEngineControlEvents_DialogClosedEvent(DNSTools.DgnDialogConstants dialog, DNSTools.DgnDlgStatusConstants status)
    {
      this.dialog = dialog;
      this.status = status;
    }
  }
}
