/*
 * Wraps the dictation COM control in a Windows Forms AxHost and turns its COM events into .NET
 * events. AttachInterfaces stores the control's interface in ocx. CreateSink then wraps this
 * object in an AxDgnDictCustomEventMulticaster and connects it to ocx's event interface, so it
 * relies on AttachInterfaces having run first. DetachSink drops that connection. The multicaster
 * calls the internal RaiseOn methods, and each one invokes its event only when a handler is
 * attached.
 */
namespace AxDNSTools {
    
    
    /// <summary>
    /// Hosts the engine's custom dictation control through AxHost. Its events come from the
    /// control through an AxDgnDictCustomEventMulticaster that CreateSink connects.
    /// </summary>
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    [System.ComponentModel.DefaultEventAttribute("MakeChanges")]
    [System.Windows.Forms.AxHost.ClsidAttribute("{661ea2e6-dc82-4d0e-9e65-4c8825697887}")]
    public class AxDgnDictCustom : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// The control's interface as cast from GetOcx. It stays null if that cast threw, and
        /// CreateSink passes it as the source of the connection point.
        /// </summary>
        private DNSTools.IDgnDictCustom ocx;
        
        /// <summary>
        /// The sink object the control calls for every event; it holds this wrapper as its parent
        /// so that it can reach the RaiseOn methods.
        /// </summary>
        private AxDgnDictCustomEventMulticaster eventMulticaster;
        
        /// <summary>
        /// The connection made by CreateSink; DetachSink disconnects through it so that the control
        /// stops calling the multicaster.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// The clsid here is this build's own; the registered control's clsid goes in its place
        /// where the engine is installed.
        /// </summary>
        public AxDgnDictCustom() : 
                base("661ea2e6-dc82-4d0e-9e65-4c8825697887") {
        }
        
        /// <summary>
        /// Several of these events carry values the control passes by ref; a handler answers the
        /// control by assigning the matching fields of the event args.
        /// </summary>
        public event _DDgnDictCustomEvents_HotKeyHappenedEventHandler HotKeyHappened;
        
        public event _DDgnDictCustomEvents_DoCorrectionEventHandler DoCorrection;
        
        public event _DDgnDictCustomEvents_CorrectionStateChangedEventHandler CorrectionStateChanged;
        
        public event System.EventHandler TranscriptionStopped;
        
        public event _DDgnDictCustomEvents_PlaybackNoSpeechEventHandler PlaybackNoSpeech;
        
        public event _DDgnDictCustomEvents_PlaybackNowPlayingEventHandler PlaybackNowPlaying;
        
        public event System.EventHandler PlaybackStopped;
        
        public event System.EventHandler PlaybackBeginning;
        
        public event _DDgnDictCustomEvents_MakeChangesEventHandler MakeChanges;
        
        public event _DDgnDictCustomEvents_GetChangesEventHandler GetChanges;
        
        /// <summary>
        /// The cookie advises ocx's connection point for _DDgnDictCustomEvents with the
        /// multicaster, so from then on each event the control fires arrives at one multicaster
        /// method. Any exception here is caught, and the control then runs without events.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxDgnDictCustomEventMulticaster(this);
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(DNSTools._DDgnDictCustomEvents));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Reverses CreateSink.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// A failing cast is caught here and leaves ocx null.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((DNSTools.IDgnDictCustom)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// The multicaster calls this for one COM event. The null check skips the call when no
        /// handler is attached. The same args object reaches every handler, so the fields they set
        /// can be read by the caller after this returns.
        /// </summary>
        internal void RaiseOnHotKeyHappened(object sender, _DDgnDictCustomEvents_HotKeyHappenedEvent e) {
            if ((this.HotKeyHappened != null)) {
                this.HotKeyHappened(sender, e);
            }
        }
        
        internal void RaiseOnDoCorrection(object sender, _DDgnDictCustomEvents_DoCorrectionEvent e) {
            if ((this.DoCorrection != null)) {
                this.DoCorrection(sender, e);
            }
        }
        
        internal void RaiseOnCorrectionStateChanged(object sender, _DDgnDictCustomEvents_CorrectionStateChangedEvent e) {
            if ((this.CorrectionStateChanged != null)) {
                this.CorrectionStateChanged(sender, e);
            }
        }
        
        internal void RaiseOnTranscriptionStopped(object sender, System.EventArgs e) {
            if ((this.TranscriptionStopped != null)) {
                this.TranscriptionStopped(sender, e);
            }
        }
        
        internal void RaiseOnPlaybackNoSpeech(object sender, _DDgnDictCustomEvents_PlaybackNoSpeechEvent e) {
            if ((this.PlaybackNoSpeech != null)) {
                this.PlaybackNoSpeech(sender, e);
            }
        }
        
        internal void RaiseOnPlaybackNowPlaying(object sender, _DDgnDictCustomEvents_PlaybackNowPlayingEvent e) {
            if ((this.PlaybackNowPlaying != null)) {
                this.PlaybackNowPlaying(sender, e);
            }
        }
        
        internal void RaiseOnPlaybackStopped(object sender, System.EventArgs e) {
            if ((this.PlaybackStopped != null)) {
                this.PlaybackStopped(sender, e);
            }
        }
        
        internal void RaiseOnPlaybackBeginning(object sender, System.EventArgs e) {
            if ((this.PlaybackBeginning != null)) {
                this.PlaybackBeginning(sender, e);
            }
        }
        
        /// <summary>
        /// MakeChanges is the default event named by the class attribute, so the designer wires a
        /// handler to this one when the control is double-clicked.
        /// </summary>
        internal void RaiseOnMakeChanges(object sender, _DDgnDictCustomEvents_MakeChangesEvent e) {
            if ((this.MakeChanges != null)) {
                this.MakeChanges(sender, e);
            }
        }
        
        internal void RaiseOnGetChanges(object sender, _DDgnDictCustomEvents_GetChangesEvent e) {
            if ((this.GetChanges != null)) {
                this.GetChanges(sender, e);
            }
        }
    }
}
