/*
 * Hosts a COM ActiveX control as a Windows Forms control and exposes its members as .NET
 * properties, methods and events. AxHost creates the COM object from the class ID given to the
 * base constructor. AttachInterfaces then casts the live object to DNSTools.IDgnEngine and stores
 * it in ocx, and CreateSink connects an event multicaster to the control's
 * _DDgnEngineControlEvents connection point. Every public property and method forwards to ocx,
 * after first checking that ocx is not null. Each of the ten public events is raised only by its
 * internal RaiseOn method, which does nothing when no handler is attached.
 */
namespace AxDNSTools {
    
    
    /// <summary>
    /// The ClsidAttribute and the string passed to the base constructor carry the same class ID, so
    /// keep the two identical when changing either. DefaultEventAttribute makes SpeakerChanged the
    /// event a designer wires up on double-click. DesignTimeVisibleAttribute(true) lets the control
    /// appear on a design surface.
    /// </summary>
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    [System.ComponentModel.DefaultEventAttribute("SpeakerChanged")]
    [System.Windows.Forms.AxHost.ClsidAttribute("{de2db781-be83-11d1-a572-006008aac4e2}")]
    public class AxDgnEngineControl : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Typed view of the hosted COM object, assigned only in AttachInterfaces. It stays null
        /// until then, and also stays null if the cast there throws. Every public member tests it
        /// first and throws InvalidActiveXStateException while it is null, instead of failing with
        /// a NullReferenceException.
        /// </summary>
        private DNSTools.IDgnEngine ocx;
        
        /// <summary>
        /// Sink object that CreateSink constructs with a reference to this wrapper and hands to the
        /// control's connection point for the _DDgnEngineControlEvents interface.
        /// </summary>
        private AxDgnEngineControlEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Handle on the event subscription made in CreateSink, which DetachSink uses to
        /// disconnect. It remains null if building the connection failed, and DetachSink's empty
        /// catch then absorbs the resulting exception.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// Only records the class ID with AxHost; the COM object is created later, not here. So ocx
        /// is still null when the constructor returns, and any member called at that point throws
        /// InvalidActiveXStateException.
        /// </summary>
        public AxDgnEngineControl() : 
                base("de2db781-be83-11d1-a572-006008aac4e2") {
        }
        
        /// <summary>
        /// Read-only collection of speaker names taken from the control. Browsable(false) hides it
        /// from the property grid, and Hidden serialization stops the designer from writing it into
        /// generated code, since its getter throws without a live control. DispId 3 must match the
        /// dispatch ID the COM interface uses for this member.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual DNSTools.DgnStrings Speakers {
            get {
                // This guard pattern repeats in every member. Reading before AttachInterfaces has
                // set ocx raises InvalidActiveXStateException, naming the member and PropertyGet
                // as the kind of access.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Speakers", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Speakers;
            }
        }
        
        /// <summary>
        /// Read-write name forwarded straight to the control. Unlike Speakers it stays visible in
        /// the property grid, but Hidden serialization keeps designer code from assigning it at
        /// startup, when ocx may still be null.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual string Speaker {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Speaker", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Speaker;
            }
            set {
                // The setter repeats the null check on its own and reports PropertySet as the
                // access kind, so callers can tell a failed write from a failed read.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Speaker", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Speaker = value;
            }
        }
        
        /// <summary>
        /// Read-write string forwarded to the control, with the same getter and setter guards as
        /// Speaker. It has no Browsable attribute, so it appears in the property grid while still
        /// being kept out of designer serialization.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string Topic {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Topic", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Topic;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Topic", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Topic = value;
            }
        }
        
        /// <summary>
        /// Read-only collection forwarded from the control and hidden from the property grid.
        /// get_BaseSpeakerModelLanguage takes a single base speaker model name as a string.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual DNSTools.DgnStrings BaseSpeakerModels {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BaseSpeakerModels", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BaseSpeakerModels;
            }
        }
        
        /// <summary>
        /// Read-only collection forwarded from the control, of the same DgnStrings type as
        /// BaseSpeakerModels. get_BaseTopicModelLanguage takes a single base topic model name as a
        /// string.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual DNSTools.DgnStrings BaseTopicModels {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BaseTopicModels", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BaseTopicModels;
            }
        }
        
        /// <summary>
        /// Returns the control's IDgnSpeechEngines object unchanged. EngineSelect takes an
        /// IDgnSpeechEngine, the same type that the SpeechEngine property returns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual DNSTools.IDgnSpeechEngines SpeechEngines {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeechEngines", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeechEngines;
            }
        }
        
        /// <summary>
        /// Read-only flag passed through from the control with no caching. Each read crosses into
        /// COM again, so repeated reads can return different values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool AudioSetupComplete {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioSetupComplete", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AudioSetupComplete;
            }
        }
        
        /// <summary>
        /// Read-only flag forwarded from the control. Like every getter here, it throws
        /// InvalidActiveXStateException before the control is attached rather than returning false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool SpeakerCalibrated {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerCalibrated", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerCalibrated;
            }
        }
        
        /// <summary>
        /// Read-only integer forwarded as the control returns it. It is hidden from the property
        /// grid and from designer serialization.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int SpeakerTrainingTime {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerTrainingTime", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerTrainingTime;
            }
        }
        
        /// <summary>
        /// Returns the control's IDgnSpeechEngine object. EngineSelect accepts a value of this same
        /// interface type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.ComponentModel.BrowsableAttribute(false)]
        public virtual DNSTools.IDgnSpeechEngine SpeechEngine {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeechEngine", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeechEngine;
            }
        }
        
        /// <summary>
        /// Read-only flag forwarded from the control. It is visible in the property grid but never
        /// serialized by the designer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool SpeakerModified {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerModified", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerModified;
            }
        }
        
        /// <summary>
        /// Typed only as object, so callers must cast the result to whatever interface they need.
        /// DispId 1001 must match the control's dispatch table like the other IDs here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual object ISRCentral {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ISRCentral", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ISRCentral;
            }
        }
        
        /// <summary>
        /// Read-write enum value forwarded to the control. The setter passes any
        /// DgnEngineUIConstants value through without checking it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual DNSTools.DgnEngineUIConstants EngineUI {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EngineUI", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EngineUI;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EngineUI", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EngineUI = value;
            }
        }
        
        /// <summary>
        /// Read-only integer forwarded from the control and hidden from the property grid.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.Runtime.InteropServices.DispIdAttribute(103)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int AudioQuery {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioQuery", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AudioQuery;
            }
        }
        
        /// <summary>
        /// Read-only flag read live from the control on every access.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(107)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool EngineRunning {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EngineRunning", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EngineRunning;
            }
        }
        
        /// <summary>
        /// Returns the control's IDgnBar object unchanged, so callers work on the control's object
        /// directly.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(201)]
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual DNSTools.IDgnBar DragonBar {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DragonBar", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DragonBar;
            }
        }
        
        /// <summary>
        /// Returns the control's language collection interface. get_SpeakerLanguage and the two
        /// base-model language getters each return a single DgnLanguageConstants value instead.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(202)]
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual DNSTools.IDgnLanguageConstantsCollection Languages {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Languages", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Languages;
            }
        }
        
        /// <summary>
        /// Read-write directory string forwarded to the control. Compare DefaultSpeakerDirectory,
        /// which has no setter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(210)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string SpeakerDirectory {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerDirectory", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerDirectory;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerDirectory", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SpeakerDirectory = value;
            }
        }
        
        /// <summary>
        /// Read-write string forwarded to the control with no validation on this side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(213)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string MyCommandsActiveState {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MyCommandsActiveState", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MyCommandsActiveState;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MyCommandsActiveState", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MyCommandsActiveState = value;
            }
        }
        
        /// <summary>
        /// Read-write DgnDictationSourceConstants value. The same enum type is what
        /// DictationSourceCreate, DictationSourceDelete and SpeakerTopicDictationSourceSelect take.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(220)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual DNSTools.DgnDictationSourceConstants DictationSource {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DictationSource", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DictationSource;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DictationSource", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DictationSource = value;
            }
        }
        
        /// <summary>
        /// Read-only string forwarded from the control; writes go through SpeakerDirectory instead.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(223)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string DefaultSpeakerDirectory {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DefaultSpeakerDirectory", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DefaultSpeakerDirectory;
            }
        }
        
        /// <summary>
        /// Read-only string forwarded from the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(226)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string MostRecentlyUsedSpeaker {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MostRecentlyUsedSpeaker", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MostRecentlyUsedSpeaker;
            }
        }
        
        /// <summary>
        /// Read-only flag forwarded from the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(227)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool SpeakerLMECompleted {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerLMECompleted", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpeakerLMECompleted;
            }
        }
        
        /// <summary>
        /// Field-like events, each raised only by its RaiseOn method further down. Four of them use
        /// generated handler types that carry their own event argument classes:
        /// DragonBarCommandTriggered, DragonBarStatusChanged, LanguageChanged and DialogClosed. The
        /// other six take plain System.EventArgs.
        /// </summary>
        public event System.EventHandler SpeakerClosing;

        public event _DDgnEngineControlEvents_DragonBarCommandTriggeredEventHandler DragonBarCommandTriggered;

        public event _DDgnEngineControlEvents_DragonBarStatusChangedEventHandler DragonBarStatusChanged;

        public event _DDgnEngineControlEvents_LanguageChangedEventHandler LanguageChanged;

        public event System.EventHandler UtteranceEnd;

        public event System.EventHandler UtteranceBegin;

        public event System.EventHandler RecognitionStarting;

        public event _DDgnEngineControlEvents_DialogClosedEventHandler DialogClosed;

        public event System.EventHandler TopicChanged;

        /// <summary>
        /// Named by DefaultEventAttribute on the class, so a designer double-click on the control
        /// wires a handler to this event.
        /// </summary>
        public event System.EventHandler SpeakerChanged;
        
        /// <summary>
        /// Forwards the file name and validation flag and returns the control's integer result
        /// unchanged. vbValidateByDTD is marked Optional, so C# callers may leave it out. Method
        /// guards report MethodInvoke as the access kind.
        /// </summary>
        public virtual int ImportMyCommands(string fileName, [System.Runtime.InteropServices.Optional()] bool vbValidateByDTD) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ImportMyCommands", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ImportMyCommands(fileName, vbValidateByDTD);
        }
        
        /// <summary>
        /// Forwards with no arguments. It returns nothing, so any result is only visible through
        /// the control's own state.
        /// </summary>
        public virtual void RoamingUserBreakLockNow() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RoamingUserBreakLockNow", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.RoamingUserBreakLockNow();
        }
        
        /// <summary>
        /// The get_ prefix marks a parameterized COM property exposed as a method, because C#
        /// cannot declare such properties except as indexers. Both arguments are Optional objects
        /// and are passed on untouched.
        /// </summary>
        public virtual bool get_SpeakerDictationSourceTrained([System.Runtime.InteropServices.Optional()] object speaker, [System.Runtime.InteropServices.Optional()] object dictationSource) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_SpeakerDictationSourceTrained", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_SpeakerDictationSourceTrained(speaker, dictationSource);
        }
        
        /// <summary>
        /// Parameterized getter taking a speaker name and a dictation source, returning the
        /// control's string as is.
        /// </summary>
        public virtual string get_BaseSpeakerModel(string speaker, DNSTools.DgnDictationSourceConstants dictationSource) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_BaseSpeakerModel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_BaseSpeakerModel(speaker, dictationSource);
        }
        
        /// <summary>
        /// Parameterized getter taking a speaker and a topic name. It returns a string, whereas
        /// BaseTopicModels returns a collection.
        /// </summary>
        public virtual string get_BaseTopicModel(string speaker, string topic) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_BaseTopicModel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_BaseTopicModel(speaker, topic);
        }
        
        /// <summary>
        /// values is passed by ref, so if the control replaces the array, the caller's variable
        /// holds the new array after the call. x and y are Optional; C# callers may omit them.
        /// </summary>
        public virtual string PromptValue(ref System.Array values, string description, [System.Runtime.InteropServices.Optional()] int x, [System.Runtime.InteropServices.Optional()] int y) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PromptValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.PromptValue(ref values, description, x, y);
        }
        
        /// <summary>
        /// Setter half of a parameterized property. The value is boxed to object and handed to the
        /// control, which alone decides which types it accepts for each option.
        /// </summary>
        public virtual void set_RoamingUserOption(DNSTools.DgnRoamingUserOptionConstants option, object value) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_RoamingUserOption", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_RoamingUserOption(option, value);
        }
        
        /// <summary>
        /// Getter half of the RoamingUserOption pair. It returns object, so callers cast to the
        /// type they stored through set_RoamingUserOption.
        /// </summary>
        public virtual object get_RoamingUserOption(DNSTools.DgnRoamingUserOptionConstants option) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_RoamingUserOption", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_RoamingUserOption(option);
        }
        
        /// <summary>
        /// speaker is Optional and typed object, so callers may omit it. The returned collection
        /// interface is passed back unchanged.
        /// </summary>
        public virtual DNSTools.IDgnDictationSourceConstantsCollection get_DictationSources([System.Runtime.InteropServices.Optional()] object speaker) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_DictationSources", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_DictationSources(speaker);
        }
        
        /// <summary>
        /// Removes a dictation source. The speaker argument is Optional and passed through as
        /// given.
        /// </summary>
        public virtual void DictationSourceDelete(DNSTools.DgnDictationSourceConstants dictationSource, [System.Runtime.InteropServices.Optional()] object speaker) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DictationSourceDelete", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DictationSourceDelete(dictationSource, speaker);
        }
        
        /// <summary>
        /// Counterpart of DictationSourceDelete, with the same argument order and the same Optional
        /// speaker.
        /// </summary>
        public virtual void DictationSourceCreate(DNSTools.DgnDictationSourceConstants dictationSource, [System.Runtime.InteropServices.Optional()] object speaker) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DictationSourceCreate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DictationSourceCreate(dictationSource, speaker);
        }
        
        /// <summary>
        /// Passes speaker, topic and dictation source together in one call. SpeakerTopicSelect
        /// takes only speaker and topic.
        /// </summary>
        public virtual void SpeakerTopicDictationSourceSelect(string speaker, string topic, DNSTools.DgnDictationSourceConstants dictationSource) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerTopicDictationSourceSelect", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SpeakerTopicDictationSourceSelect(speaker, topic, dictationSource);
        }
        
        /// <summary>
        /// Forwards a new speaker name, a dictation source and a topic name. Unlike SpeakerCreate,
        /// none of its parameters is optional.
        /// </summary>
        public virtual void SpeakerCreateWithDictationSource(string speakerName, DNSTools.DgnDictationSourceConstants dictationSource, string topicBasedOn) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerCreateWithDictationSource", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SpeakerCreateWithDictationSource(speakerName, dictationSource, topicBasedOn);
        }
        
        /// <summary>
        /// Returns the control's string for a given DgnDictationSourceConstants value.
        /// </summary>
        public virtual string DictationSourceNameGet(DNSTools.DgnDictationSourceConstants dictationSource) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DictationSourceNameGet", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DictationSourceNameGet(dictationSource);
        }
        
        /// <summary>
        /// Forwards with no arguments; the SpeakerClosing event is raised separately, through
        /// RaiseOnSpeakerClosing.
        /// </summary>
        public virtual void SpeakerClose() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerClose", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SpeakerClose();
        }
        
        /// <summary>
        /// Parameterized getter that takes a directory path and returns the control's DgnStrings
        /// collection.
        /// </summary>
        public virtual DNSTools.DgnStrings get_SpeakersInDirectory(string speakerDirectoryPath) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_SpeakersInDirectory", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_SpeakersInDirectory(speakerDirectoryPath);
        }
        
        /// <summary>
        /// flags is Optional and typed object; whatever the caller passes, including nothing, goes
        /// to the control unchanged.
        /// </summary>
        public virtual void SpeakerExport(string speakerName, string destinationDirectory, [System.Runtime.InteropServices.Optional()] object flags) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerExport", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SpeakerExport(speakerName, destinationDirectory, flags);
        }
        
        /// <summary>
        /// Setter of a boolean parameterized property keyed by DgnItnOptionConstants. get_ItnOption
        /// reads the same key.
        /// </summary>
        public virtual void set_ItnOption(DNSTools.DgnItnOptionConstants option, bool enabled) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_ItnOption", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_ItnOption(option, enabled);
        }
        
        /// <summary>
        /// Getter paired with set_ItnOption.
        /// </summary>
        public virtual bool get_ItnOption(DNSTools.DgnItnOptionConstants option) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_ItnOption", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_ItnOption(option);
        }
        
        /// <summary>
        /// Setter of a general option keyed by DgnEngineOptionConstants. The value is object, so
        /// its accepted type depends on the option.
        /// </summary>
        public virtual void set_Option(DNSTools.DgnEngineOptionConstants option, object value) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_Option", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_Option(option, value);
        }
        
        /// <summary>
        /// Getter paired with set_Option. It returns object, which callers must cast.
        /// </summary>
        public virtual object get_Option(DNSTools.DgnEngineOptionConstants option) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_Option", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_Option(option);
        }
        
        /// <summary>
        /// hWndApp is a window handle passed as a 32-bit int, so callers convert a handle to int
        /// before calling. The setting is keyed by both module and window.
        /// </summary>
        public virtual void set_CompatibilityModule(DNSTools.DgnCompatibilityModuleConstants eModule, int hWndApp, bool enable) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_CompatibilityModule", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_CompatibilityModule(eModule, hWndApp, enable);
        }
        
        /// <summary>
        /// Reads the flag for the same module and window pair used by set_CompatibilityModule.
        /// </summary>
        public virtual bool get_CompatibilityModule(DNSTools.DgnCompatibilityModuleConstants eModule, int hWndApp) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_CompatibilityModule", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_CompatibilityModule(eModule, hWndApp);
        }
        
        /// <summary>
        /// Maps a base topic model name, as found in BaseTopicModels, to a language constant.
        /// </summary>
        public virtual DNSTools.DgnLanguageConstants get_BaseTopicModelLanguage(string baseTopicModel) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_BaseTopicModelLanguage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_BaseTopicModelLanguage(baseTopicModel);
        }
        
        /// <summary>
        /// Maps a base speaker model name to a language constant, with the same guard as the other
        /// methods.
        /// </summary>
        public virtual DNSTools.DgnLanguageConstants get_BaseSpeakerModelLanguage(string baseSpeakerModel) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_BaseSpeakerModelLanguage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_BaseSpeakerModelLanguage(baseSpeakerModel);
        }
        
        /// <summary>
        /// Returns the language constant the control reports for the named speaker.
        /// </summary>
        public virtual DNSTools.DgnLanguageConstants get_SpeakerLanguage(string speaker) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_SpeakerLanguage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_SpeakerLanguage(speaker);
        }
        
        /// <summary>
        /// hWndParent is an int window handle. data and flags are Optional objects forwarded
        /// unchanged.
        /// </summary>
        public virtual void DlgShow(DNSTools.DgnDialogConstants dialog, int hWndParent, [System.Runtime.InteropServices.Optional()] object data, [System.Runtime.InteropServices.Optional()] object flags) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DlgShow", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DlgShow(dialog, hWndParent, data, flags);
        }
        
        /// <summary>
        /// Takes the same DgnDialogConstants value as DlgShow and returns the control's status for
        /// that dialog.
        /// </summary>
        public virtual DNSTools.DgnDlgStatusConstants DlgStatusGet(DNSTools.DgnDialogConstants dialog) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DlgStatusGet", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DlgStatusGet(dialog);
        }
        
        /// <summary>
        /// reserved is not marked Optional, so C# callers must pass a value even though it is typed
        /// object.
        /// </summary>
        public virtual bool get_SpeakerTrained(object reserved) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_SpeakerTrained", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_SpeakerTrained(reserved);
        }
        
        /// <summary>
        /// Takes an int key, the same type that AudioPushCLSID returns through its ref key
        /// parameter.
        /// </summary>
        public virtual void AudioPop(int key) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioPop", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AudioPop(key);
        }
        
        /// <summary>
        /// ppIUnkAudioFile and key are ref parameters, so after the call they hold whatever the
        /// control wrote to them. Callers must assign both variables before the call, as C#
        /// requires for ref arguments.
        /// </summary>
        public virtual void AudioPushCLSID(string clsid, bool autoPop, ref object ppIUnkAudioFile, ref int key) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioPushCLSID", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AudioPushCLSID(clsid, autoPop, ref ppIUnkAudioFile, ref key);
        }
        
        /// <summary>
        /// Writes a named string parameter. get_RecogParam reads it back by the same name.
        /// </summary>
        public virtual void set_RecogParam(string name, string value) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_RecogParam", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_RecogParam(name, value);
        }
        
        /// <summary>
        /// Getter paired with set_RecogParam. It returns the control's string as is.
        /// </summary>
        public virtual string get_RecogParam(string name) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_RecogParam", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_RecogParam(name);
        }
        
        /// <summary>
        /// Writes a string value addressed by three strings. get_EngineParam reads it back with the
        /// same three-part address.
        /// </summary>
        public virtual void set_EngineParam(string regName, string userOrAppName, string valueName, string value) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_EngineParam", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_EngineParam(regName, userOrAppName, valueName, value);
        }
        
        /// <summary>
        /// Getter paired with set_EngineParam, taking the first three of its four arguments.
        /// </summary>
        public virtual string get_EngineParam(string regName, string userOrAppName, string valueName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_EngineParam", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_EngineParam(regName, userOrAppName, valueName);
        }
        
        /// <summary>
        /// Passes the message string to the control unchanged.
        /// </summary>
        public virtual void LogMessage(string messageString) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LogMessage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.LogMessage(messageString);
        }
        
        /// <summary>
        /// Setter only; this wrapper has no matching getter. The bool parameter keeps its generated
        /// name param0.
        /// </summary>
        public virtual void set_GlobalDictationWindowClassSet(string windowClass, bool param0) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_GlobalDictationWindowClassSet", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_GlobalDictationWindowClassSet(windowClass, param0);
        }
        
        /// <summary>
        /// Selects a speaker and topic together in one call.
        /// </summary>
        public virtual void SpeakerTopicSelect(string speaker, string topic) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerTopicSelect", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SpeakerTopicSelect(speaker, topic);
        }
        
        /// <summary>
        /// hWnd is an int window handle. The string result is returned as the control produces it.
        /// </summary>
        public virtual string GetWindowModuleFileName(int hWnd) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetWindowModuleFileName", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetWindowModuleFileName(hWnd);
        }
        
        /// <summary>
        /// Takes an engine object of the type returned by SpeechEngine.
        /// </summary>
        public virtual void EngineSelect(DNSTools.IDgnSpeechEngine engine) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EngineSelect", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EngineSelect(engine);
        }
        
        /// <summary>
        /// hWndParent is an int window handle, forwarded as is.
        /// </summary>
        public virtual void EditCommandWizard(int hWndParent) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EditCommandWizard", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EditCommandWizard(hWndParent);
        }
        
        /// <summary>
        /// Same shape as EditCommandWizard: a single int parent window handle.
        /// </summary>
        public virtual void NewCommandWizard(int hWndParent) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NewCommandWizard", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.NewCommandWizard(hWndParent);
        }
        
        /// <summary>
        /// hWndApp is Optional but comes before the required enable, so a C# caller can skip it
        /// only by naming the second argument, as in set_GlobalDictation(enable: true).
        /// </summary>
        public virtual void set_GlobalDictation([System.Runtime.InteropServices.Optional()] object hWndApp, bool enable) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("set_GlobalDictation", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_GlobalDictation(hWndApp, enable);
        }
        
        /// <summary>
        /// Getter paired with set_GlobalDictation. hWndApp may be omitted here because it is the
        /// only parameter.
        /// </summary>
        public virtual bool get_GlobalDictation([System.Runtime.InteropServices.Optional()] object hWndApp) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_GlobalDictation", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_GlobalDictation(hWndApp);
        }
        
        /// <summary>
        /// The three version parts come back through ref shorts. Callers must initialise the
        /// variables first, because C# requires ref arguments to be definitely assigned.
        /// </summary>
        public virtual void GetEngineVersion(ref short majorNum, ref short minorNum, ref short buildNum) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetEngineVersion", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetEngineVersion(ref majorNum, ref minorNum, ref buildNum);
        }
        
        /// <summary>
        /// Same ref-short pattern as GetEngineVersion, filled in by the control's own version call.
        /// </summary>
        public virtual void GetToolsVersion(ref short majorNum, ref short minorNum, ref short buildNum) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetToolsVersion", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetToolsVersion(ref majorNum, ref minorNum, ref buildNum);
        }
        
        /// <summary>
        /// Forwards the command-line string unchanged.
        /// </summary>
        public virtual void GeneralTraining(string commandLine) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GeneralTraining", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GeneralTraining(commandLine);
        }
        
        /// <summary>
        /// Forwards the command-line string unchanged, with the same signature as GeneralTraining.
        /// </summary>
        public virtual void AudioSetupWizard(string commandLine) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AudioSetupWizard", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AudioSetupWizard(commandLine);
        }
        
        /// <summary>
        /// Forwards the command-line string unchanged.
        /// </summary>
        public virtual void VocabularyBuilder(string commandLine) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VocabularyBuilder", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.VocabularyBuilder(commandLine);
        }
        
        /// <summary>
        /// Deletes the named topic of the named speaker.
        /// </summary>
        public virtual void TopicDelete(string speaker, string topic) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TopicDelete", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.TopicDelete(speaker, topic);
        }
        
        /// <summary>
        /// topicBasedOn names the existing topic to start from; all three strings are required.
        /// </summary>
        public virtual void TopicCreate(string speaker, string topic, string topicBasedOn) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TopicCreate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.TopicCreate(speaker, topic, topicBasedOn);
        }
        
        /// <summary>
        /// Parameterized getter that returns the topic names of one speaker.
        /// </summary>
        public virtual DNSTools.DgnStrings get_Topics(string speaker) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("get_Topics", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_Topics(speaker);
        }
        
        /// <summary>
        /// Forwards with no arguments.
        /// </summary>
        public virtual void SpeakerSave() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerSave", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SpeakerSave();
        }
        
        /// <summary>
        /// Forwards the speaker name unchanged.
        /// </summary>
        public virtual void SpeakerDelete(string speakerName) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerDelete", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SpeakerDelete(speakerName);
        }
        
        /// <summary>
        /// speakerBasedOn is Optional and typed object, so callers may omit it.
        /// SpeakerCreateWithDictationSource is the variant that requires its extra arguments.
        /// </summary>
        public virtual void SpeakerCreate(string speakerName, [System.Runtime.InteropServices.Optional()] object speakerBasedOn) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpeakerCreate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SpeakerCreate(speakerName, speakerBasedOn);
        }
        
        /// <summary>
        /// Forwards the lockServer flag unchanged.
        /// </summary>
        public virtual void UnRegister(bool lockServer) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UnRegister", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.UnRegister(lockServer);
        }
        
        /// <summary>
        /// flags is Optional and typed object and goes to the control as given.
        /// </summary>
        public virtual void Register([System.Runtime.InteropServices.Optional()] object flags) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Register", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Register(flags);
        }
        
        /// <summary>
        /// AxHost calls this override after the COM object exists. It passes ocx to
        /// ConnectionPointCookie, so it relies on AttachInterfaces having set ocx first. Any
        /// failure is swallowed, which leaves the control usable but silent: no event reaches the
        /// RaiseOn methods, and cookie stays null.
        /// </summary>
        protected override void CreateSink() {
            try {
                // A new multicaster is built on each call, so a later CreateSink replaces the
                // previous sink object.
                this.eventMulticaster = new AxDgnEngineControlEventMulticaster(this);
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(DNSTools._DDgnEngineControlEvents));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Runs when AxHost tears down the sink. A null cookie and a failing Disconnect both end in
        /// the empty catch, so teardown always continues.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// GetOcx returns the underlying COM object. If it does not implement DNSTools.IDgnEngine,
        /// the cast throws, the exception is swallowed, and ocx stays null, so every later member
        /// call throws InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((DNSTools.IDgnEngine)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// sender and e are passed through unchanged, so handlers see whatever the caller supplied
        /// rather than this wrapper. With no subscriber the call does nothing.
        /// </summary>
        internal void RaiseOnSpeakerClosing(object sender, System.EventArgs e) {
            if ((this.SpeakerClosing != null)) {
                this.SpeakerClosing(sender, e);
            }
        }
        
        /// <summary>
        /// Forwards the generated event-argument object as received. It returns quietly when
        /// DragonBarCommandTriggered has no handlers.
        /// </summary>
        internal void RaiseOnDragonBarCommandTriggered(object sender, _DDgnEngineControlEvents_DragonBarCommandTriggeredEvent e) {
            if ((this.DragonBarCommandTriggered != null)) {
                this.DragonBarCommandTriggered(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern: the handler list is checked for null, then invoked with the caller's
        /// sender and arguments.
        /// </summary>
        internal void RaiseOnDragonBarStatusChanged(object sender, _DDgnEngineControlEvents_DragonBarStatusChangedEvent e) {
            if ((this.DragonBarStatusChanged != null)) {
                this.DragonBarStatusChanged(sender, e);
            }
        }
        
        /// <summary>
        /// Forwards the LanguageChanged argument object unchanged to every attached handler.
        /// </summary>
        internal void RaiseOnLanguageChanged(object sender, _DDgnEngineControlEvents_LanguageChangedEvent e) {
            if ((this.LanguageChanged != null)) {
                this.LanguageChanged(sender, e);
            }
        }
        
        /// <summary>
        /// Calls UtteranceEnd only when at least one handler is attached.
        /// </summary>
        internal void RaiseOnUtteranceEnd(object sender, System.EventArgs e) {
            if ((this.UtteranceEnd != null)) {
                this.UtteranceEnd(sender, e);
            }
        }
        
        /// <summary>
        /// Calls UtteranceBegin only when at least one handler is attached.
        /// </summary>
        internal void RaiseOnUtteranceBegin(object sender, System.EventArgs e) {
            if ((this.UtteranceBegin != null)) {
                this.UtteranceBegin(sender, e);
            }
        }
        
        /// <summary>
        /// Calls RecognitionStarting only when at least one handler is attached.
        /// </summary>
        internal void RaiseOnRecognitionStarting(object sender, System.EventArgs e) {
            if ((this.RecognitionStarting != null)) {
                this.RecognitionStarting(sender, e);
            }
        }
        
        /// <summary>
        /// Forwards the DialogClosed argument object unchanged; DlgStatusGet offers a separate,
        /// polling way to query a dialog.
        /// </summary>
        internal void RaiseOnDialogClosed(object sender, _DDgnEngineControlEvents_DialogClosedEvent e) {
            if ((this.DialogClosed != null)) {
                this.DialogClosed(sender, e);
            }
        }
        
        /// <summary>
        /// Calls TopicChanged only when at least one handler is attached.
        /// </summary>
        internal void RaiseOnTopicChanged(object sender, System.EventArgs e) {
            if ((this.TopicChanged != null)) {
                this.TopicChanged(sender, e);
            }
        }
        
        /// <summary>
        /// Raises the class's default event, passing sender and arguments through unchanged.
        /// </summary>
        internal void RaiseOnSpeakerChanged(object sender, System.EventArgs e) {
            if ((this.SpeakerChanged != null)) {
                this.SpeakerChanged(sender, e);
            }
        }
    }
}
