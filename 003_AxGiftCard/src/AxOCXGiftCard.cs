/*
 * Wraps a COM gift-card control in a Windows Forms AxHost so a form can hold it, set its fields,
 * run its calls and receive its events. On Windows, AxHost creates the control from its class id
 * and AttachInterfaces stores its _OCXGiftCard interface in ocx. Under Mono, the constructor
 * creates the object by ProgId instead, and window creation is routed to Control's own methods
 * through emitted IL. Every property and method checks ocx and then forwards to it unchanged.
 * CreateSink advises an event multicaster on the control's __OCXGiftCard connection point, and the
 * internal Raise methods fire the public events. A few calls that take a ref argument also have
 * parameterless overloads that go through reflection.
 */
namespace AxGiftCard
{
    /// <summary>
    /// Wrapper class for the ocx control.  This class contains all of the
    /// auto-generated wrapper code.
    /// </summary>
    [System.Windows.Forms.AxHost.ClsidAttribute("{9b4d248f-de83-466c-9cd5-a364d8b56954}")]
    [System.ComponentModel.DefaultEvent("ResizeEvent")]
    [System.ComponentModel.DesignTimeVisible(true)]
    public class AxOCXGiftCard : System.Windows.Forms.AxHost
    {
        /// <summary>
        /// The control's typed interface, which every member forwards to. It stays null until a
        /// control has been attached, and nothing in this class clears it again.
        /// </summary>
        private GiftCard._OCXGiftCard ocx;
        /// <summary>
        /// The sink object given to the control's connection point in CreateSink. It is built with
        /// a reference to this wrapper and held here for as long as the wrapper lives.
        /// </summary>
        private AxOCXGiftCardEventMulticaster eventMulticaster;
        /// <summary>
        /// Assigned only on the COM branch of CreateSink and used only by DetachSink. On the
        /// managed branch it is never set and stays null.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// The class id passed to AxHost is the same one named by the ClsidAttribute on the class,
        /// so the two must change together. On the Mono path a failure in CreateObject or in the
        /// cast is swallowed, which leaves ocx null. Every later property read or method call then
        /// throws InvalidActiveXStateException instead of failing further in.
        /// </summary>
        public AxOCXGiftCard() :
                base("9b4d248f-de83-466c-9cd5-a364d8b56954")
        {
            // Mono's AxHost cannot host an ActiveX control: the control's managed stand-in, found by its ProgId, takes its place.
            if (System.Type.GetType("Mono.Runtime") != null) try { this.ocx = (GiftCard._OCXGiftCard)Microsoft.VisualBasic.Interaction.CreateObject("GiftCard.OCXGiftCard"); this.CreateSink(); } catch (System.Exception) { }
        }


        /// <summary>
        /// Hidden stops the Windows Forms designer from writing this property into generated
        /// initialization code, so its value exists only on the live control at run time. The
        /// DispId is the control's dispatch id for the member. Each property here has an id one
        /// lower than the one before it, from Amount down to CheckCard, and each must stay paired
        /// with its own property.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027120)]
        public virtual string Amount
        {
            // The exception carries the member name and PropertyGet, PropertySet or MethodInvoke,
            // so its message shows which call came before a control was attached. Each guard in
            // the class spells its own name as a string literal, so renaming a member means
            // updating that string by hand.
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Amount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Amounts travel as text in both directions. The wrapper neither parses nor
                // formats them, so whatever string the control holds, empty or not, is returned as
                // is.
                return this.ocx.Amount;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Amount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value goes to the control with no checking in the wrapper. VerifyAmount and
                // VerifyAmount2 are separate calls and are not run by this setter.
                ocx.Amount = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027119)]
        public virtual string Card
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Card", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Each read crosses to the control; nothing is cached on the managed side, so two
                // reads can differ if the control changed the value in between.
                return this.ocx.Card;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Card", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Setting Card does not run VerifyGiftCard or ValidCardLength; those are separate
                // calls that a caller makes after setting it.
                ocx.Card = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027118)]
        public virtual int Manual
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Manual", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Manual is an int on the interface and is forwarded without any range check.
                return this.ocx.Manual;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Manual", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Any int reaches the control, including negative values; the wrapper attaches no
                // meaning to them.
                ocx.Manual = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027117)]
        public virtual string MerchantNumber
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MerchantNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The merchant number is kept as text, so leading zeros in it are not lost to
                // numeric conversion here.
                return this.ocx.MerchantNumber;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MerchantNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // VerifyMerchantNumber is a separate call and is not triggered by this setter.
                ocx.MerchantNumber = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027116)]
        public virtual string Path
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Path", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Returns the control's text unchanged; the wrapper does not check that it names
                // an existing location.
                return this.ocx.Path;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Path", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The string is handed over as given, including null or an empty value.
                ocx.Path = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027115)]
        public virtual string Processor
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Processor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Returns the control's current processor text with no conversion.
                return this.ocx.Processor;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Processor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // VerifyProcessor is a separate call and is not run by this setter.
                ocx.Processor = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027114)]
        public virtual int TimeOut
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TimeOut", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // An int on the interface; the wrapper adds no unit and no range of its own.
                return this.ocx.TimeOut;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TimeOut", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Any int, including zero or a negative number, is passed through unchanged.
                ocx.TimeOut = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027113)]
        public virtual string Track
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Track", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Track and TrackI are separate properties on the interface, and this wrapper
                // forwards each on its own without linking them.
                return this.ocx.Track;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Track", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The track text goes to the control exactly as given; no trimming or parsing is
                // done here.
                ocx.Track = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027112)]
        public virtual string User
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("User", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Forwards the control's User text unchanged.
                return this.ocx.User;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("User", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value is written straight through; clearing it means passing null or an
                // empty string, and the control decides what that does.
                ocx.User = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027111)]
        public virtual bool Demo
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Demo", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A plain bool forwarded in both directions with no conversion.
                return this.ocx.Demo;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Demo", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Setting Demo only changes the flag on the control; nothing else in this wrapper
                // reads it.
                ocx.Demo = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027110)]
        public virtual string PrintReceipts
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintReceipts", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // PrintReceipts is text on the interface, not a bool, so it is forwarded as a
                // string.
                return this.ocx.PrintReceipts;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintReceipts", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The string is stored on the control as given; the wrapper does not restrict it
                // to any set of values.
                ocx.PrintReceipts = value;
            }
        }

        /// <summary>
        /// The Ctl prefix is needed because Control, which AxHost derives from, already declares
        /// BackColor, ForeColor, Enabled and Font with Color, bool and Font types. The control's
        /// own members are exposed under new names so they do not clash with those inherited ones.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027109)]
        public virtual int CtlBackColor
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlBackColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Returns the control's raw int colour value. Unlike CtlFont, no conversion to a
                // managed type such as System.Drawing.Color is done.
                return this.ocx.BackColor;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlBackColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The int is stored as given. A caller holding a Color converts it first, for
                // example with ColorTranslator.ToOle, since this setter does not.
                ocx.BackColor = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027108)]
        public virtual int CtlForeColor
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlForeColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Same pattern as CtlBackColor: the control's int ForeColor, not the inherited
                // Control.ForeColor.
                return this.ocx.ForeColor;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlForeColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Changes only the control's colour value; the wrapper's inherited ForeColor is
                // left alone.
                ocx.ForeColor = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027107)]
        public virtual bool CtlEnabled
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Reads the control's own Enabled flag, which is a different member from the
                // Enabled this wrapper inherits from Control.
                return this.ocx.Enabled;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // This setter changes only the control's flag and never touches the inherited
                // Enabled property, so the two can disagree.
                ocx.Enabled = value;
            }
        }

        /// <summary>
        /// ComAliasName records that the COM type behind this property is stdole.StdFont, while the
        /// managed side works with System.Drawing.Font.
        /// </summary>
        [System.Runtime.InteropServices.ComAliasName("stdole.StdFont")]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027106)]
        public virtual System.Drawing.Font CtlFont
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // GetFontFromIFont converts the control's COM font into a System.Drawing.Font, so
                // callers never handle the COM font object directly.
                return System.Windows.Forms.AxHost.GetFontFromIFont(this.ocx.Font);
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlFont", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The reverse conversion. GetIFontFromFont builds a COM font from the managed
                // Font, and the cast to stdole.StdFont matches the interface's Font type; if that
                // cast fails, InvalidCastException reaches the caller.
                this.ocx.Font = ((stdole.StdFont)(System.Windows.Forms.AxHost.GetIFontFromFont(value)));
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027105)]
        public virtual short BackStyle
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BackStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // BackStyle is a short on the interface and is forwarded without mapping to any
                // managed enum.
                return this.ocx.BackStyle;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BackStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Any short is accepted and passed on; the wrapper holds no list of allowed
                // styles.
                ocx.BackStyle = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027104)]
        public virtual short BorderStyle
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BorderStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Also a short; it is unrelated to the managed BorderStyle enum in
                // System.Windows.Forms despite sharing its name.
                return this.ocx.BorderStyle;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BorderStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value goes to the control unchecked.
                ocx.BorderStyle = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027103)]
        public virtual float OutDelay
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OutDelay", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A float forwarded in both directions; the wrapper gives it no unit.
                return this.ocx.OutDelay;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OutDelay", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Any float, including zero or a negative value, is passed through unchanged.
                ocx.OutDelay = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027102)]
        public virtual bool XMLtran
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("XMLtran", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The control also offers GetXMLRequest and GetXMLResponse further down. This flag
                // is only forwarded, and the wrapper never reads it itself.
                return this.ocx.XMLtran;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("XMLtran", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Writing the flag changes only the control's state; the wrapper does not alter
                // how it calls Send or the Get methods because of it.
                ocx.XMLtran = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027101)]
        public virtual string TroutD
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TroutD", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A settable TroutD property and a GetTroutD method both exist. Each forwards on
                // its own, and this class does not relate them.
                return this.ocx.TroutD;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TroutD", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The text is written to the control as given.
                ocx.TroutD = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027100)]
        public virtual string Action
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Action", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Action is text on the interface, so its allowed values are not expressed as an
                // enum in this wrapper.
                return this.ocx.Action;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Action", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // No check is made that the string is one the control accepts; any string is
                // forwarded.
                ocx.Action = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027099)]
        public virtual string Points
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Points", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Points is text on the interface, like Amount, and is not parsed here.
                return this.ocx.Points;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Points", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The string is passed through unchanged.
                ocx.Points = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027098)]
        public virtual string CashierID
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CashierID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Returns the control's CashierID text unchanged.
                return this.ocx.CashierID;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CashierID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The ID is forwarded as given, with no length or format check in the wrapper.
                ocx.CashierID = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027097)]
        public virtual string AuthCode
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AuthCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // AuthCode as a property and the GetAuth method further down are separate members;
                // the wrapper forwards each independently.
                return this.ocx.AuthCode;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AuthCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The code text is written to the control unchanged.
                ocx.AuthCode = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027096)]
        public virtual string OldCard
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OldCard", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // OldCard is a separate field from Card on the control; setting one does not set
                // the other here.
                return this.ocx.OldCard;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OldCard", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Forwarded as given; ValidCardLength and VerifyGiftCard are not run against it by
                // this setter.
                ocx.OldCard = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027095)]
        public virtual bool Loyalty
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Loyalty", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A bool forwarded both ways.
                return this.ocx.Loyalty;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Loyalty", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Only the control's flag changes; nothing else in the wrapper reacts to it.
                ocx.Loyalty = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027094)]
        public virtual string TIP
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TIP", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // TIP is text, like Amount and GratuityAmount, and is not parsed by the wrapper.
                return this.ocx.TIP;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TIP", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The string is stored on the control as given.
                ocx.TIP = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027093)]
        public virtual string Refund
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Refund", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Refund is typed as a string on the interface, not a bool, so it is forwarded as
                // text.
                return this.ocx.Refund;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Refund", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Any string is passed through unchanged.
                ocx.Refund = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027092)]
        public virtual string RFID
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RFID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Returns the control's RFID text unchanged.
                return this.ocx.RFID;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RFID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Forwarded as given, with no format check here.
                ocx.RFID = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027091)]
        public virtual string Industry
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Industry", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Industry is a free string on the interface; the wrapper keeps no list of values.
                return this.ocx.Industry;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Industry", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The text is stored as given.
                ocx.Industry = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027090)]
        public virtual bool FORCE
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FORCE", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A bool forwarded in both directions.
                return this.ocx.FORCE;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FORCE", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Setting the flag affects only the control's state.
                ocx.FORCE = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027089)]
        public virtual string ExpDate
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExpDate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // ExpDate as a property sits beside the VerifyExpDate, ValidDate and GetExp
                // methods. The property only forwards text, and setting it runs none of them.
                return this.ocx.ExpDate;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExpDate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The date text is forwarded in whatever format the caller uses; no parsing
                // happens in the wrapper.
                ocx.ExpDate = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027088)]
        public virtual string LastValidDate
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LastValidDate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Returns the control's LastValidDate text unchanged; it is not converted to
                // DateTime.
                return this.ocx.LastValidDate;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LastValidDate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The text is written to the control as given.
                ocx.LastValidDate = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027087)]
        public virtual string TotalCardNum
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TotalCardNum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // TotalCardNum is a string on the interface, so any count it holds comes back as
                // text.
                return this.ocx.TotalCardNum;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TotalCardNum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The string is forwarded unchanged.
                ocx.TotalCardNum = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027086)]
        public virtual string IPAddress
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IPAddress", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The address is kept as text; the wrapper does not parse or validate it.
                return this.ocx.IPAddress;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IPAddress", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Any string is passed through, so a malformed address is caught, if at all, by
                // the control.
                ocx.IPAddress = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027085)]
        public virtual short Port
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Port", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Typed as short, so the largest port it can carry is 32767.
                return this.ocx.Port;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Port", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Values above 32767 cannot be written through this property as typed, and a cast
                // from a larger int would wrap to a negative number before it gets here.
                ocx.Port = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027084)]
        public virtual bool EnableSSL
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableSSL", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A bool forwarded both ways.
                return this.ocx.EnableSSL;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableSSL", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Only the control's flag changes; the wrapper opens no connection itself.
                ocx.EnableSSL = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027083)]
        public virtual GiftCard.CommMethod CommMethod
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CommMethod", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Typed as the interface's GiftCard.CommMethod enum, which is returned unchanged.
                return this.ocx.CommMethod;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CommMethod", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // A C# enum accepts any value of its underlying type by cast, so this setter can
                // pass a value that matches no named member; the wrapper does not check for that.
                ocx.CommMethod = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027082)]
        public virtual string Ticket
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Ticket", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A Ticket property and a GetTicket method both exist; each forwards on its own.
                return this.ocx.Ticket;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Ticket", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The ticket text is written to the control as given.
                ocx.Ticket = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027081)]
        public virtual string CardSeqNum
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CardSeqNum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Returns the control's CardSeqNum text unchanged.
                return this.ocx.CardSeqNum;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CardSeqNum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Forwarded as given.
                ocx.CardSeqNum = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027080)]
        public virtual string PromoCode
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PromoCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Returns the control's PromoCode text unchanged.
                return this.ocx.PromoCode;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PromoCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The code is passed through with no check.
                ocx.PromoCode = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027079)]
        public virtual bool Partial
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Partial", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A bool forwarded in both directions.
                return this.ocx.Partial;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Partial", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Setting the flag changes only the control's state.
                ocx.Partial = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027078)]
        public virtual bool VirtualGiftCardFlag
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VirtualGiftCardFlag", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A bool forwarded in both directions.
                return this.ocx.VirtualGiftCardFlag;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VirtualGiftCardFlag", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The flag goes to the control unchanged.
                ocx.VirtualGiftCardFlag = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027077)]
        public virtual string GiftPin
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GiftPin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A GiftPin property and a GetGiftPin method both exist; the wrapper forwards each
                // separately and does not link them.
                return this.ocx.GiftPin;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GiftPin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The text is written to the control as given; the wrapper keeps no copy of it.
                ocx.GiftPin = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027076)]
        public virtual string Multi
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Multi", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Multi is text on the interface, not a bool or number, and is forwarded as a
                // string.
                return this.ocx.Multi;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Multi", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Any string is passed through.
                ocx.Multi = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027075)]
        public virtual string TableNumber
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TableNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // TableNumber is a string, so a table label need not be numeric as far as the
                // wrapper is concerned.
                return this.ocx.TableNumber;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TableNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Forwarded as given.
                ocx.TableNumber = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027074)]
        public virtual string TrackI
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TrackI", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A separate property from Track; each is forwarded on its own.
                return this.ocx.TrackI;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TrackI", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The text is written to the control unchanged.
                ocx.TrackI = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027073)]
        public virtual string GratuityAmount
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GratuityAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // GratuityAmount and TIP are separate properties on the interface; the wrapper
                // keeps them apart and parses neither.
                return this.ocx.GratuityAmount;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GratuityAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The amount text goes to the control as given.
                ocx.GratuityAmount = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1745027072)]
        public virtual bool CheckCard
        {
            get
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CheckCard", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The last property in the class, with the lowest DispId; a new property follows
                // the same guard-and-forward pattern with its own id.
                return this.ocx.CheckCard;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CheckCard", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Only the control's flag changes.
                ocx.CheckCard = value;
            }
        }

        /// <summary>
        /// The Event suffix on ResizeEvent, ClickEvent and the key and mouse events avoids a clash
        /// with Control's own Resize, Click, KeyDown, KeyPress, KeyUp, MouseDown, MouseMove and
        /// MouseUp events; Finish, DblClick and Error keep their names. The DefaultEvent attribute
        /// on the class names ResizeEvent, so that is the event the designer wires on a
        /// double-click.
        /// </summary>
        public event System.EventHandler ResizeEvent
        {
            // MethodImplOptions.Synchronized locks the instance for each add and remove, so
            // subscriptions from several threads are applied one at a time. Raising an event does
            // not take that lock.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Subscribing only stores the handler in the private delegate field; it is called
                // when RaiseOnResizeEvent runs.
                OnResizeEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                // Removing a handler that was never added leaves the delegate unchanged, as
                // delegate subtraction does.
                OnResizeEvent -= value;
            }
        }

        /// <summary>
        /// Finish is a plain EventHandler, so handlers receive only an EventArgs. Values such as
        /// GetResult or GetErrorCode are read back through this wrapper's Get methods rather than
        /// through the event.
        /// </summary>
        public event System.EventHandler Finish
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Stored in OnFinish and invoked by RaiseOnFinish.
                OnFinish += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                OnFinish -= value;
            }
        }

        public event System.EventHandler ClickEvent
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Stored in OnClickEvent; the inherited Control.Click is a different event and is
                // not fed from here.
                OnClickEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                OnClickEvent -= value;
            }
        }

        public event System.EventHandler DblClick
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // DblClick keeps its name because Control's equivalent is called DoubleClick, so
                // there is no clash.
                OnDblClick += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                OnDblClick -= value;
            }
        }

        /// <summary>
        /// The key and mouse events use their own handler types, paired with argument types such as
        /// __OCXGiftCard_KeyDownEvent, which the matching Raise methods pass on unchanged.
        /// </summary>
        public event __OCXGiftCard_KeyDownEventHandler KeyDownEvent
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Stored in OnKeyDownEvent and invoked by RaiseOnKeyDownEvent.
                OnKeyDownEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                OnKeyDownEvent -= value;
            }
        }

        public event __OCXGiftCard_KeyPressEventHandler KeyPressEvent
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Stored in OnKeyPressEvent; Control's own KeyPress is separate and is not fed
                // from here.
                OnKeyPressEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                OnKeyPressEvent -= value;
            }
        }

        public event __OCXGiftCard_KeyUpEventHandler KeyUpEvent
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Stored in OnKeyUpEvent and invoked by RaiseOnKeyUpEvent.
                OnKeyUpEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                OnKeyUpEvent -= value;
            }
        }

        public event __OCXGiftCard_MouseDownEventHandler MouseDownEvent
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Stored in OnMouseDownEvent and invoked by RaiseOnMouseDownEvent.
                OnMouseDownEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                OnMouseDownEvent -= value;
            }
        }

        public event __OCXGiftCard_MouseMoveEventHandler MouseMoveEvent
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Stored in OnMouseMoveEvent; handlers run once for each call to
                // RaiseOnMouseMoveEvent.
                OnMouseMoveEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                OnMouseMoveEvent -= value;
            }
        }

        public event __OCXGiftCard_MouseUpEventHandler MouseUpEvent
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Stored in OnMouseUpEvent and invoked by RaiseOnMouseUpEvent.
                OnMouseUpEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                OnMouseUpEvent -= value;
            }
        }

        /// <summary>
        /// Error is a plain EventHandler. This wrapper offers GetErrorCode and GetErrorDesc as
        /// separate calls for reading details.
        /// </summary>
        public event System.EventHandler Error
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Stored in OnError and invoked by RaiseOnError.
                OnError += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                OnError -= value;
            }
        }

        public virtual object About()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("About", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The control's return value is handed back as object without inspection.
            object returnObject = this.ocx.About();
            return returnObject;
        }

        /// <summary>
        /// This overload exists because the interface method takes its card number by ref, and C#
        /// cannot pass a value that is not a variable by ref. It calls through reflection instead,
        /// so the argument array supplies the value, and anything the control writes back lands in
        /// _args[0] and is dropped.
        /// </summary>
        public virtual string GetGiftCardType()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetGiftCardType", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object[] _args = new object[] { "" };
            System.Type _type = typeof(GiftCard._OCXGiftCard);
            // GetMethod by name alone needs exactly one GetGiftCardType on _OCXGiftCard. A second
            // overload there would make this lookup throw AmbiguousMatchException.
            System.Reflection.MethodInfo _method = _type.GetMethod("GetGiftCardType");
            // MethodInfo.Invoke wraps any exception from the control in TargetInvocationException,
            // so callers of this overload catch a different type than callers of the ref overload.
            // A null result passes the cast as null.
            string returnValue = ((string)(_method.Invoke(this.ocx, _args)));
            return returnValue;
        }

        public virtual string GetGiftCardType(ref string cardNumber)
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetGiftCardType", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // cardNumber is passed by ref directly, so any change the control makes to it is
            // visible to the caller afterwards.
            string returnObject = this.ocx.GetGiftCardType(ref cardNumber);
            return returnObject;
        }

        public virtual int GetErrorCode()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetErrorCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's int code; the wrapper gives codes no meaning, and GetErrorDesc
            // is a separate call.
            int returnObject = this.ocx.GetErrorCode();
            return returnObject;
        }

        public virtual string GetErrorDesc()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetErrorDesc", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the description text unchanged.
            string returnObject = this.ocx.GetErrorDesc();
            return returnObject;
        }

        public virtual short GetParseData(ref string data)
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetParseData", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns a short and passes data by ref, so the control can replace the caller's
            // string.
            short returnObject = this.ocx.GetParseData(ref data);
            return returnObject;
        }

        public virtual string GetXMLResponse()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetXMLResponse", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's response text unchanged; the wrapper parses no XML.
            string returnObject = this.ocx.GetXMLResponse();
            return returnObject;
        }

        public virtual bool VerifyAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VerifyAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // VerifyAmount and VerifyAmount2 are separate calls. Each is forwarded alone, so
            // calling one does not run the other.
            bool returnObject = this.ocx.VerifyAmount();
            return returnObject;
        }

        public virtual bool VerifyAmount2()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VerifyAmount2", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Takes no argument, so it can only check state already on the control, such as what
            // was set through Amount.
            bool returnObject = this.ocx.VerifyAmount2();
            return returnObject;
        }

        public virtual bool VerifyGiftCard()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VerifyGiftCard", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Same reflection route as the parameterless GetGiftCardType: the array gives the ref
            // argument, and any write-back into _args[0] is discarded.
            object[] _args = new object[] { "" };
            System.Type _type = typeof(GiftCard._OCXGiftCard);
            System.Reflection.MethodInfo _method = _type.GetMethod("VerifyGiftCard");
            // Unboxing with (bool) throws NullReferenceException if Invoke returns null, and
            // InvalidCastException for a result that is not a bool.
            bool returnValue = ((bool)(_method.Invoke(this.ocx, _args)));
            return returnValue;
        }

        public virtual bool VerifyGiftCard(ref string cardNumber)
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VerifyGiftCard", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The ref overload calls the interface directly, so the control's exceptions are not
            // wrapped in TargetInvocationException here.
            bool returnObject = this.ocx.VerifyGiftCard(ref cardNumber);
            return returnObject;
        }

        public virtual bool ValidCardLength()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ValidCardLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Reflection again supplies the ref argument from an array and drops what comes back
            // in _args[0].
            object[] _args = new object[] { "" };
            System.Type _type = typeof(GiftCard._OCXGiftCard);
            // Needs a single ValidCardLength on the interface; an overload there would make this
            // lookup ambiguous.
            System.Reflection.MethodInfo _method = _type.GetMethod("ValidCardLength");
            bool returnValue = ((bool)(_method.Invoke(this.ocx, _args)));
            return returnValue;
        }

        public virtual bool ValidCardLength(ref string cardNumber)
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ValidCardLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // cardNumber may come back changed by the control, since it is passed by ref.
            bool returnObject = this.ocx.ValidCardLength(ref cardNumber);
            return returnObject;
        }

        public virtual bool VerifyMerchantNumber()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VerifyMerchantNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Takes no argument, so it checks whatever merchant number is already on the control;
            // setting MerchantNumber first is the only way this wrapper offers to supply it.
            bool returnObject = this.ocx.VerifyMerchantNumber();
            return returnObject;
        }

        public virtual bool VerifyProcessor()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VerifyProcessor", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Like VerifyMerchantNumber, this works only on state the control already holds.
            bool returnObject = this.ocx.VerifyProcessor();
            return returnObject;
        }

        public virtual bool PccSysExists()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PccSysExists", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's bool unchanged.
            bool returnObject = this.ocx.PccSysExists();
            return returnObject;
        }

        public virtual void Clear()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Clear", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns nothing, so a caller cannot tell from this call alone whether clearing
            // succeeded; Abort, by contrast, returns a bool.
            this.ocx.Clear();
        }

        public virtual bool Abort()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Abort", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The bool comes back exactly as the control reports it.
            bool returnObject = this.ocx.Abort();
            return returnObject;
        }

        public virtual bool ValidDate()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ValidDate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // ValidDate and VerifyExpDate are separate calls; each forwards independently.
            bool returnObject = this.ocx.ValidDate();
            return returnObject;
        }

        public virtual bool VerifyExpDate()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VerifyExpDate", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Takes no argument, so it works on date state already on the control.
            bool returnObject = this.ocx.VerifyExpDate();
            return returnObject;
        }

        public virtual string GetGiftCardBalance()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetGiftCardBalance", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The balance comes back as text, not as a number.
            string returnObject = this.ocx.GetGiftCardBalance();
            return returnObject;
        }

        /// <summary>
        /// Unlike the card-number calls, ValidIssuer has no parameterless overload, so callers must
        /// supply a variable.
        /// </summary>
        public virtual bool ValidIssuer(ref string cardIssuer)
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ValidIssuer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // cardIssuer is passed by ref and may be changed by the control.
            bool returnObject = this.ocx.ValidIssuer(ref cardIssuer);
            return returnObject;
        }

        public virtual string GetXMLRequest()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetXMLRequest", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the request text unchanged; the wrapper builds no XML itself.
            string returnObject = this.ocx.GetXMLRequest();
            return returnObject;
        }

        public virtual string GetAmountDue()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAmountDue", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Amounts from the control come back as strings; parsing them is left to the caller.
            string returnObject = this.ocx.GetAmountDue();
            return returnObject;
        }

        public virtual string GetAuthAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAuthAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's text without conversion.
            string returnObject = this.ocx.GetAuthAmount();
            return returnObject;
        }

        /// <summary>
        /// This and the Get...Count and Get...TotalAmount pairs below return strings, not numbers.
        /// The wrapper does no conversion, so an empty or non-numeric string reaches the caller as
        /// is.
        /// </summary>
        public virtual string GetBalanceTransferCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetBalanceTransferCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetBalanceTransferCount();
            return returnObject;
        }

        /// <summary>
        /// Returns the text unchanged; each call goes to the control, since nothing is cached.
        /// </summary>
        public virtual string GetBalanceTransferTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetBalanceTransferTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetBalanceTransferTotalAmount();
            return returnObject;
        }

        /// <summary>
        /// Forwards the control's text unchanged.
        /// </summary>
        public virtual string GetCashBack()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetCashBack", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetCashBack();
            return returnObject;
        }

        /// <summary>
        /// A count returned as text, like the other counts.
        /// </summary>
        public virtual string GetCreditCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetCreditCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetCreditCount();
            return returnObject;
        }

        /// <summary>
        /// A total returned as text.
        /// </summary>
        public virtual string GetCreditTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetCreditTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetCreditTotalAmount();
            return returnObject;
        }

        /// <summary>
        /// GetExp is a separate call from the ExpDate property and from VerifyExpDate.
        /// </summary>
        public virtual string GetExp()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetExp", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetExp();
            return returnObject;
        }

        /// <summary>
        /// Returns the issuer text; ValidIssuer is the call that takes one by ref.
        /// </summary>
        public virtual string GetGiftCardIssuer()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetGiftCardIssuer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetGiftCardIssuer();
            return returnObject;
        }

        /// <summary>
        /// Reads from the control through a method, separate from the GiftPin property; the two are
        /// not linked in this wrapper.
        /// </summary>
        public virtual string GetGiftPin()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetGiftPin", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetGiftPin();
            return returnObject;
        }

        /// <summary>
        /// Returns the control's message text unchanged.
        /// </summary>
        public virtual string GetMiscMessage()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetMiscMessage", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetMiscMessage();
            return returnObject;
        }

        /// <summary>
        /// Count text, returned as given.
        /// </summary>
        public virtual string GetPreAuthCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetPreAuthCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetPreAuthCount();
            return returnObject;
        }

        /// <summary>
        /// Amount text, returned as given.
        /// </summary>
        public virtual string GetPreAuthAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetPreAuthAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetPreAuthAmount();
            return returnObject;
        }

        /// <summary>
        /// Count text, returned as given.
        /// </summary>
        public virtual string GetPostAuthCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetPostAuthCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetPostAuthCount();
            return returnObject;
        }

        /// <summary>
        /// Amount text, returned as given.
        /// </summary>
        public virtual string GetPostAuthAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetPostAuthAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetPostAuthAmount();
            return returnObject;
        }

        /// <summary>
        /// Like every count here, this is text and may need parsing by the caller.
        /// </summary>
        public virtual string GetIssuanceCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetIssuanceCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetIssuanceCount();
            return returnObject;
        }

        /// <summary>
        /// Total amount as text.
        /// </summary>
        public virtual string GetIssuanceTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetIssuanceTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetIssuanceTotalAmount();
            return returnObject;
        }

        /// <summary>
        /// Count as text.
        /// </summary>
        public virtual string GetDeactivateCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDeactivateCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetDeactivateCount();
            return returnObject;
        }

        /// <summary>
        /// Total amount as text.
        /// </summary>
        public virtual string GetDeactivateTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDeactivateTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetDeactivateTotalAmount();
            return returnObject;
        }

        /// <summary>
        /// Count as text.
        /// </summary>
        public virtual string GetBalanceMergeCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetBalanceMergeCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetBalanceMergeCount();
            return returnObject;
        }

        /// <summary>
        /// Total amount as text.
        /// </summary>
        public virtual string GetBalanceMergeTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetBalanceMergeTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetBalanceMergeTotalAmount();
            return returnObject;
        }

        /// <summary>
        /// Count as text.
        /// </summary>
        public virtual string GetBalanceAdjustCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetBalanceAdjustCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetBalanceAdjustCount();
            return returnObject;
        }

        /// <summary>
        /// Total amount as text.
        /// </summary>
        public virtual string GetBalanceAdjustTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetBalanceAdjustTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetBalanceAdjustTotalAmount();
            return returnObject;
        }

        /// <summary>
        /// Count as text.
        /// </summary>
        public virtual string GetReportLostStolenCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetReportLostStolenCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetReportLostStolenCount();
            return returnObject;
        }

        /// <summary>
        /// Total amount as text.
        /// </summary>
        public virtual string GetReportLostStolenTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetReportLostStolenTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetReportLostStolenTotalAmount();
            return returnObject;
        }

        /// <summary>
        /// Count as text.
        /// </summary>
        public virtual string GetCashoutCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetCashoutCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetCashoutCount();
            return returnObject;
        }

        /// <summary>
        /// Total amount as text.
        /// </summary>
        public virtual string GetCashoutTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetCashoutTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetCashoutTotalAmount();
            return returnObject;
        }

        /// <summary>
        /// Count as text.
        /// </summary>
        public virtual string GetReactivateCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetReactivateCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetReactivateCount();
            return returnObject;
        }

        /// <summary>
        /// Total amount as text.
        /// </summary>
        public virtual string GetReactivateTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetReactivateTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnObject = this.ocx.GetReactivateTotalAmount();
            return returnObject;
        }

        public virtual object Send()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Send", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The parameterless Send passes the interface's default file type, GiftCard.FileType.TTYPE_INP.
            // Callers that need any other file type must use the ref overload.
            object[] _args = new object[] { GiftCard.FileType.TTYPE_INP };
            System.Type _type = typeof(GiftCard._OCXGiftCard);
            // Needs a single Send on the interface, since the lookup is by name only.
            System.Reflection.MethodInfo _method = _type.GetMethod("Send");
            // Reflection lets the enum value in the array stand where the interface expects ref
            // FileType; what the control writes back into _args[0] is dropped. Exceptions arrive
            // wrapped in TargetInvocationException, unlike the ref overload.
            object returnValue = _method.Invoke(this.ocx, _args);
            return returnValue;
        }

        public virtual object Send(ref GiftCard.FileType fileType)
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Send", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The caller's fileType is passed by ref and may come back changed; exceptions reach
            // the caller unwrapped.
            object returnObject = this.ocx.Send(ref fileType);
            return returnObject;
        }

        public virtual object Cancel()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Cancel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The control's return value is passed back as object without inspection.
            object returnObject = this.ocx.Cancel();
            return returnObject;
        }

        public virtual object DeleteUserFiles()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteUserFiles", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's object unchanged; the wrapper itself deletes nothing.
            object returnObject = this.ocx.DeleteUserFiles();
            return returnObject;
        }

        public virtual bool GetCaptured()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetCaptured", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's bool unchanged.
            bool returnObject = this.ocx.GetCaptured();
            return returnObject;
        }

        public virtual string GetTroutD()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetTroutD", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // A method separate from the TroutD property; the two are not linked here.
            string returnObject = this.ocx.GetTroutD();
            return returnObject;
        }

        public virtual string GetLevel()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetLevel", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's text unchanged.
            string returnObject = this.ocx.GetLevel();
            return returnObject;
        }

        public virtual string GetRefNumber()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetRefNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the reference text unchanged.
            string returnObject = this.ocx.GetRefNumber();
            return returnObject;
        }

        public virtual string GetResult()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetResult", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the result text as the control gives it; the wrapper does not interpret it.
            string returnObject = this.ocx.GetResult();
            return returnObject;
        }

        public virtual string GetPointsBalance()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetPointsBalance", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Balance as text, separate from the Points property.
            string returnObject = this.ocx.GetPointsBalance();
            return returnObject;
        }

        public virtual string GetPointsCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetPointsCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Count as text.
            string returnObject = this.ocx.GetPointsCount();
            return returnObject;
        }

        public virtual string GetPointsTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetPointsTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Total amount as text.
            string returnObject = this.ocx.GetPointsTotalAmount();
            return returnObject;
        }

        public virtual string GetSaleCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetSaleCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Count as text.
            string returnObject = this.ocx.GetSaleCount();
            return returnObject;
        }

        public virtual string GetSaleTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetSaleTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Total amount as text.
            string returnObject = this.ocx.GetSaleTotalAmount();
            return returnObject;
        }

        public virtual string GetTIM()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetTIM", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's text unchanged.
            string returnObject = this.ocx.GetTIM();
            return returnObject;
        }

        public virtual string GetTipCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetTipCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Count as text.
            string returnObject = this.ocx.GetTipCount();
            return returnObject;
        }

        public virtual string GetTipTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetTipTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Total amount as text.
            string returnObject = this.ocx.GetTipTotalAmount();
            return returnObject;
        }

        public virtual string GetTransDateTime()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetTransDateTime", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Date and time come back as text, not as DateTime.
            string returnObject = this.ocx.GetTransDateTime();
            return returnObject;
        }

        public virtual string GetUpdateData()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetUpdateData", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's text unchanged.
            string returnObject = this.ocx.GetUpdateData();
            return returnObject;
        }

        public virtual string GetVoidBalance()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetVoidBalance", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Balance as text.
            string returnObject = this.ocx.GetVoidBalance();
            return returnObject;
        }

        public virtual string GetVoidCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetVoidCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Count as text.
            string returnObject = this.ocx.GetVoidCount();
            return returnObject;
        }

        public virtual string GetVoidTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetVoidTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Total amount as text.
            string returnObject = this.ocx.GetVoidTotalAmount();
            return returnObject;
        }

        public virtual string GetRet()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetRet", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's text unchanged.
            string returnObject = this.ocx.GetRet();
            return returnObject;
        }

        public virtual string GetTI()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetTI", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's text unchanged.
            string returnObject = this.ocx.GetTI();
            return returnObject;
        }

        public virtual string GetTicket()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetTicket", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // A method separate from the Ticket property.
            string returnObject = this.ocx.GetTicket();
            return returnObject;
        }

        public virtual string GetTransNum()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetTransNum", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Returns the control's text unchanged.
            string returnObject = this.ocx.GetTransNum();
            return returnObject;
        }

        public virtual string GetActivationCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetActivationCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Count as text.
            string returnObject = this.ocx.GetActivationCount();
            return returnObject;
        }

        public virtual string GetActivationTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetActivationTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Total amount as text.
            string returnObject = this.ocx.GetActivationTotalAmount();
            return returnObject;
        }

        public virtual string GetAddPointsCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAddPointsCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Count as text.
            string returnObject = this.ocx.GetAddPointsCount();
            return returnObject;
        }

        public virtual string GetAddPointsTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAddPointsTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Total amount as text.
            string returnObject = this.ocx.GetAddPointsTotalAmount();
            return returnObject;
        }

        public virtual string GetAddValueCount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAddValueCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Count as text.
            string returnObject = this.ocx.GetAddValueCount();
            return returnObject;
        }

        public virtual string GetAddValueTotalAmount()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAddValueTotalAmount", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Total amount as text.
            string returnObject = this.ocx.GetAddValueTotalAmount();
            return returnObject;
        }

        public virtual string GetAuth()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAuth", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // A separate member from the AuthCode property.
            string returnObject = this.ocx.GetAuth();
            return returnObject;
        }

        public virtual string GetRespCode()
        {
            if ((ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetRespCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The last forwarding method; new methods follow the same guard-then-call pattern with
            // their own name in the exception.
            string returnObject = this.ocx.GetRespCode();
            return returnObject;
        }

        /// <summary>
        /// AxHost calls this override to hook up events, and under Mono the constructor also calls
        /// it directly. Any exception is swallowed, so a failed hookup leaves properties and
        /// methods working while no events arrive through the sink.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // The multicaster is built before the branch so both paths advise the same object.
                this.eventMulticaster = new AxOCXGiftCardEventMulticaster(this);
                // IsComObject splits the two paths. A real COM object is advised through AxHost's
                // ConnectionPointCookie for the __OCXGiftCard interface. A managed object is cast
                // to IConnectionPointContainer and advised directly, and its advise cookie is
                // discarded, so the cookie field stays null.
                if (System.Runtime.InteropServices.Marshal.IsComObject(this.ocx))
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(GiftCard.__OCXGiftCard));
                // A managed control (no COM): the sink is advised on its connection point directly, as the cookie does through COM.
                else { System.Guid iid = typeof(GiftCard.__OCXGiftCard).GUID; ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)this.ocx).FindConnectionPoint(ref iid, out var point); point.Advise(this.eventMulticaster, out _); }
            }
            catch (System.Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // If cookie was never set, as on the managed branch, this call throws and the
                // empty catch absorbs it, so DetachSink returns without throwing.
                cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Besides the constructor under Mono, this is the only place ocx is assigned. Every property and method checks ocx for null
        /// first. Until AxHost has created the control and run this method, they all throw
        /// InvalidActiveXStateException instead of reaching the COM object.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // A null from GetOcx passes the cast and leaves ocx null. An object that does not
                // implement _OCXGiftCard throws InvalidCastException, which is swallowed, so ocx
                // keeps its previous value.
                this.ocx = ((GiftCard._OCXGiftCard)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        // Mono's AxHost makes no window (its CreateHandle and OnHandleCreated throw there): under Mono the wrapper
        // takes a plain control's window, calling Control's own methods past AxHost's.
        protected override void CreateHandle() { if (System.Type.GetType("Mono.Runtime") == null) base.CreateHandle(); else CallControl("CreateHandle"); }
        /// <summary>
        /// On Windows both overrides defer to AxHost. Under Mono, e is forwarded so that Control's
        /// own OnHandleCreated, including raising HandleCreated, runs with the same arguments.
        /// </summary>
        protected override void OnHandleCreated(System.EventArgs e) { if (System.Type.GetType("Mono.Runtime") == null) base.OnHandleCreated(e); else CallControl("OnHandleCreated", e); }
        private void CallControl(string name, params object[] args)
        {
            // Looks up Control's non-public instance method by name only. The name must resolve to
            // one method: otherwise GetMethod throws for an ambiguous match or returns null, and
            // the next lines fail.
            System.Reflection.MethodInfo method = typeof(System.Windows.Forms.Control).GetMethod(name, System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
            // The emitted method's parameters are the target as Control first, then the looked-up
            // method's parameters in order. OnHandleCreated gives [Control, EventArgs];
            // CreateHandle gives just [Control].
            var types = new System.Collections.Generic.List<System.Type> { typeof(System.Windows.Forms.Control) };
            foreach (System.Reflection.ParameterInfo p in method.GetParameters()) types.Add(p.ParameterType);
            // A void DynamicMethod owned by AxOCXGiftCard and emitted afresh on each call.
            // skipVisibility is true, so the JIT does not enforce access rules on the protected
            // target.
            var call = new System.Reflection.Emit.DynamicMethod(name, null, types.ToArray(), typeof(AxOCXGiftCard), true);
            System.Reflection.Emit.ILGenerator il = call.GetILGenerator();
            // Pushes every argument in order; for OnHandleCreated the loop emits Ldarg 0 then
            // Ldarg 1. The counter is a short so the ILGenerator.Emit overload with a short
            // operand, which Ldarg takes, is chosen.
            for (short i = 0; i < types.Count; i++) il.Emit(System.Reflection.Emit.OpCodes.Ldarg, i);
            // OpCodes.Call, not Callvirt, binds to Control's own implementation without virtual
            // dispatch. A reflection Invoke or a virtual call would land back in this class's
            // override and recurse without end.
            il.Emit(System.Reflection.Emit.OpCodes.Call, method);
            il.Emit(System.Reflection.Emit.OpCodes.Ret);
            // Builds the argument array with this in slot 0 for the Control parameter and the
            // caller's args shifted one place; OnHandleCreated(e) gives [this, e].
            object[] all = new object[args.Length + 1];
            all[0] = this;
            args.CopyTo(all, 1);
            // The dynamic method is static, so the target given to Invoke is null, and exceptions
            // from Control's method arrive wrapped in TargetInvocationException.
            call.Invoke(null, all);
        }
        // Delegates
        private System.EventHandler OnResizeEvent;
        /// <summary>
        /// Each delegate field is null while nothing is subscribed to its event, and the Raise
        /// methods test for that before invoking.
        /// </summary>
        private System.EventHandler OnFinish;
        private System.EventHandler OnClickEvent;
        private System.EventHandler OnDblClick;
        private __OCXGiftCard_KeyDownEventHandler OnKeyDownEvent;
        private __OCXGiftCard_KeyPressEventHandler OnKeyPressEvent;
        private __OCXGiftCard_KeyUpEventHandler OnKeyUpEvent;
        private __OCXGiftCard_MouseDownEventHandler OnMouseDownEvent;
        private __OCXGiftCard_MouseMoveEventHandler OnMouseMoveEvent;
        private __OCXGiftCard_MouseUpEventHandler OnMouseUpEvent;
        private System.EventHandler OnError;

        /// <summary>
        /// Internal and not called anywhere in this class, so other types in the assembly can fire
        /// ResizeEvent through it. The given sender and e go to handlers unchanged, so the sender
        /// need not be this control.
        /// </summary>
        internal void RaiseOnResizeEvent(object sender, System.EventArgs e)
        {
            // With no subscribers the delegate is null and the call is skipped, so raising an
            // unhandled event does nothing.
            if ((OnResizeEvent != null))
            {
                OnResizeEvent(sender, e);
            }
        }

        internal void RaiseOnFinish(object sender, System.EventArgs e)
        {
            if ((OnFinish != null))
            {
                // Handlers run in the order they subscribed, as a multicast delegate invokes them;
                // if one throws, the rest are not called.
                OnFinish(sender, e);
            }
        }

        internal void RaiseOnClickEvent(object sender, System.EventArgs e)
        {
            if ((OnClickEvent != null))
            {
                // Fires only this wrapper's ClickEvent; the inherited Control.Click is not raised
                // from here.
                OnClickEvent(sender, e);
            }
        }

        internal void RaiseOnDblClick(object sender, System.EventArgs e)
        {
            if ((OnDblClick != null))
            {
                // Same null-check-then-invoke pattern as the other Raise methods.
                OnDblClick(sender, e);
            }
        }

        internal void RaiseOnKeyDownEvent(object sender, __OCXGiftCard_KeyDownEvent e)
        {
            if ((OnKeyDownEvent != null))
            {
                // Passes the control's own key argument type on unchanged; nothing is converted to
                // KeyEventArgs.
                OnKeyDownEvent(sender, e);
            }
        }

        internal void RaiseOnKeyPressEvent(object sender, __OCXGiftCard_KeyPressEvent e)
        {
            if ((OnKeyPressEvent != null))
            {
                // No conversion to KeyPressEventArgs; handlers receive the argument object as
                // given.
                OnKeyPressEvent(sender, e);
            }
        }

        internal void RaiseOnKeyUpEvent(object sender, __OCXGiftCard_KeyUpEvent e)
        {
            if ((OnKeyUpEvent != null))
            {
                // Same pass-through as RaiseOnKeyDownEvent.
                OnKeyUpEvent(sender, e);
            }
        }

        internal void RaiseOnMouseDownEvent(object sender, __OCXGiftCard_MouseDownEvent e)
        {
            if ((OnMouseDownEvent != null))
            {
                // Passes the control's mouse argument type on unchanged; nothing is converted to
                // MouseEventArgs.
                OnMouseDownEvent(sender, e);
            }
        }

        internal void RaiseOnMouseMoveEvent(object sender, __OCXGiftCard_MouseMoveEvent e)
        {
            if ((OnMouseMoveEvent != null))
            {
                // Runs handlers once for each call, so a stream of moves means a stream of handler
                // calls on the calling thread.
                OnMouseMoveEvent(sender, e);
            }
        }

        internal void RaiseOnMouseUpEvent(object sender, __OCXGiftCard_MouseUpEvent e)
        {
            if ((OnMouseUpEvent != null))
            {
                // Same pass-through as RaiseOnMouseDownEvent.
                OnMouseUpEvent(sender, e);
            }
        }

        internal void RaiseOnError(object sender, System.EventArgs e)
        {
            if ((OnError != null))
            {
                // Handlers run synchronously on the calling thread; an exception from one
                // propagates out of RaiseOnError to its caller.
                OnError(sender, e);
            }
        }
    }
}
