/*
 * Hosts a registered ActiveX control inside a Windows Forms AxHost and exposes its properties,
 * methods and two events as .NET members. AxHost calls the three overrides near the end of the
 * class. AttachInterfaces casts the created control to _Molecule and stores it in ocx. CreateSink
 * then passes that same ocx and a new AxMoleculeEventMulticaster to a ConnectionPointCookie, and
 * DetachSink disconnects the cookie. Each member is a guard followed by one forwarding call, so no
 * property value is held on this side. Control events come back through the multicaster into the
 * two internal Raise methods, which pass them on to this class's public events.
 */
namespace AxMolControl {
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The CLSID names the COM class AxHost creates. It must match the string passed to the base
    /// constructor, or the wrapper and the control it hosts will disagree.
    /// </summary>
    [System.Windows.Forms.AxHost.ClsidAttribute("{4a73a56f-be20-11d3-8317-93257a679d48}")]
    [DefaultEventAttribute("HelpButtonClick")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMolecule : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// This is null until AttachInterfaces succeeds. Every property and method checks it first,
        /// so callers get InvalidActiveXStateException rather than a NullReferenceException before
        /// the handle is created.
        /// </summary>
        private MolControl._Molecule ocx;
        
        /// <summary>
        /// This receives the COM events and forwards them to RaiseOnOKButtonClick and
        /// RaiseOnHelpButtonClick. The field keeps it alive for as long as the connection lasts.
        /// </summary>
        private AxMoleculeEventMulticaster eventMulticaster;
        
        /// <summary>
        /// This holds the event connection made in CreateSink. DetachSink ends it through
        /// Disconnect.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// The base constructor takes the same CLSID without braces. Creating the control still
        /// needs that class to be registered on the machine.
        /// </summary>
        public AxMolecule() : 
                base("4a73a56f-be20-11d3-8317-93257a679d48") {
        }

        /// <summary>
        /// Hidden keeps the designer from writing this value into generated code, so it is never
        /// set before the control exists. That matters because setting it early would throw. The
        /// same pattern repeats on every property below.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027119)]
        public virtual string MolecularFormula {
            // Each read goes to the control, and nothing is cached here. Two reads can therefore
            // differ if the control changed the value in between.
            get {
                if ((this.ocx == null)) {
                    // PropertyGet marks this as a failed read. The setter passes PropertySet with
                    // the same name, so the exception shows which kind of access found no control.
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MolecularFormula", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The string comes back as the control gives it. The wrapper does not replace null
                // with an empty string and does not trim whitespace.
                return this.ocx.MolecularFormula;
            }
            set {
                // Assigning before AttachInterfaces has run throws here. The wrapper keeps no
                // pending value to apply once the control appears.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MolecularFormula", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value is handed over unchanged, including null or an empty string. The
                // wrapper does no validation of its own.
                this.ocx.MolecularFormula = value;
            }
        }

        /// <summary>
        /// MolecularWeight is typed object, so the control decides its runtime type, not this
        /// wrapper. The setter forwards any object, boxed numbers included, without converting it.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027118)]
        public virtual object MolecularWeight {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MolecularWeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MolecularWeight;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MolecularWeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // No conversion happens here. Whatever coercion an assigned int or string
                // undergoes is left to the control.
                this.ocx.MolecularWeight = value;
            }
        }

        /// <summary>
        /// Browsable(false) hides this from the property grid, as it does for the other two-letter
        /// shorts that follow. They stay reachable from code, and each get and set goes straight to
        /// the same-named member on ocx.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027117)]
        [Browsable(false)]
        public virtual short bk {
            // Hiding a member from the grid does not change how it is read. Each get is still a
            // live call into the control, with nothing stored in the wrapper.
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("bk", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.bk;
            }
            // The property type is short, so code holding an int must cast. In an unchecked
            // context (short)40000 wraps to -25536 before the value ever reaches this setter.
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("bk", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.bk = value;
            }
        }

        /// <summary>
        /// Each exception in these members repeats the property name as a literal. Renaming a
        /// property means updating both strings in it, or failures will report the old name.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027116)]
        [Browsable(false)]
        public virtual short bi {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("bi", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.bi;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("bi", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.bi = value;
            }
        }

        /// <summary>
        /// All members are virtual, but ocx is private. An override can reach the control only
        /// through base, and base keeps the null check in place.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027115)]
        [Browsable(false)]
        public virtual short cd {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("cd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.cd;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("cd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.cd = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027114)]
        [Browsable(false)]
        public virtual short cf {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("cf", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.cf;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("cf", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.cf = value;
            }
        }

        /// <summary>
        /// Browsable(false) only hides the member from the property grid. Serialization is already
        /// blocked by Hidden, and access from code is unaffected.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027113)]
        [Browsable(false)]
        public virtual short cs {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("cs", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.cs;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("cs", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.cs = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027112)]
        [Browsable(false)]
        public virtual short co {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("co", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.co;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("co", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.co = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027111)]
        [Browsable(false)]
        public virtual short cu {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("cu", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.cu;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("cu", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.cu = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027110)]
        [Browsable(false)]
        public virtual short dy {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dy", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.dy;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("dy", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.dy = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027109)]
        [Browsable(false)]
        public virtual short hf {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hf", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.hf;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hf", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.hf = value;
            }
        }

        /// <summary>
        /// Assigning the current value again still makes a call into the control. The setter does
        /// not compare it with the existing value to skip the write.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027108)]
        [Browsable(false)]
        public virtual short ho {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ho", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ho;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ho", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ho = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027107)]
        [Browsable(false)]
        public virtual short nd {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("nd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.nd;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("nd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.nd = value;
            }
        }

        /// <summary>
        /// The property accessors have no try block. An exception raised by the control during a
        /// read or write reaches the caller, unlike the failures that AttachInterfaces and the sink
        /// methods swallow.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027106)]
        [Browsable(false)]
        public virtual short np {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("np", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.np;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("np", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.np = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027105)]
        [Browsable(false)]
        public virtual short ni {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ni", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ni;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ni", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ni = value;
            }
        }

        /// <summary>
        /// An expression such as nb = nb makes two separate calls into the control, a read and then
        /// a write. Each call is guarded on its own.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027104)]
        [Browsable(false)]
        public virtual short nb {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("nb", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.nb;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("nb", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.nb = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027103)]
        [Browsable(false)]
        public virtual short no {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("no", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.no;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("no", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.no = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027102)]
        [Browsable(false)]
        public virtual short os {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("os", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.os;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("os", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.os = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027101)]
        [Browsable(false)]
        public virtual short pd {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("pd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.pd;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("pd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.pd = value;
            }
        }

        /// <summary>
        /// pt++ reads the value, adds in int, casts back to short and writes. At 32767 the result
        /// wraps to -32768 in an unchecked context.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027100)]
        [Browsable(false)]
        public virtual short pt {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("pt", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.pt;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("pt", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.pt = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027099)]
        [Browsable(false)]
        public virtual short pu {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("pu", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.pu;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("pu", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.pu = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027098)]
        [Browsable(false)]
        public virtual short po {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("po", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.po;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("po", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.po = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027097)]
        [Browsable(false)]
        public virtual short pb {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("pb", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.pb;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("pb", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.pb = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027096)]
        [Browsable(false)]
        public virtual short sc {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("sc", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.sc;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("sc", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.sc = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027095)]
        [Browsable(false)]
        public virtual short si {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("si", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.si;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("si", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.si = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027094)]
        [Browsable(false)]
        public virtual short sn {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("sn", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.sn;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("sn", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.sn = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027093)]
        [Browsable(false)]
        public virtual short sb {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("sb", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.sb;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("sb", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.sb = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027092)]
        [Browsable(false)]
        public virtual short tc {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("tc", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.tc;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("tc", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.tc = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027091)]
        [Browsable(false)]
        public virtual short tb {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("tb", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.tb;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("tb", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.tb = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027090)]
        [Browsable(false)]
        public virtual short th {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("th", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.th;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("th", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.th = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027089)]
        [Browsable(false)]
        public virtual short ti {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ti", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ti;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ti", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ti = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027088)]
        [Browsable(false)]
        public virtual short yb {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("yb", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.yb;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("yb", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.yb = value;
            }
        }

        /// <summary>
        /// This follows the same pass-through rule as the shorts above. It has no range checking on
        /// this side.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027087)]
        [Browsable(false)]
        public virtual short inx {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("inx", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.inx;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("inx", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.inx = value;
            }
        }

        /// <summary>
        /// Unlike AAMWAmbiguity, this bool and the other bools below keep the default Browsable
        /// setting. They appear in the property grid, but the designer does not serialize them.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027086)]
        public virtual bool OtherSettingsAAChecked {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OtherSettingsAAChecked", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.OtherSettingsAAChecked;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OtherSettingsAAChecked", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.OtherSettingsAAChecked = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027085)]
        public virtual bool OtherSettingsAAVis {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OtherSettingsAAVis", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.OtherSettingsAAVis;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OtherSettingsAAVis", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.OtherSettingsAAVis = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027084)]
        public virtual string OtherSettingsApp {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OtherSettingsApp", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.OtherSettingsApp;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OtherSettingsApp", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Text is forwarded verbatim, including any leading or trailing spaces.
                this.ocx.OtherSettingsApp = value;
            }
        }

        /// <summary>
        /// The path is not resolved, checked for existence or opened here. How relative paths are
        /// interpreted is up to the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027083)]
        public virtual string ConfigFileName {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConfigFileName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ConfigFileName;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ConfigFileName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ConfigFileName = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027082)]
        public virtual short AmbiguousAtomPairs {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AmbiguousAtomPairs", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AmbiguousAtomPairs;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AmbiguousAtomPairs", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // This short setter accepts the whole range from -32768 to 32767 and forwards it
                // as given.
                this.ocx.AmbiguousAtomPairs = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027081)]
        public virtual string HelpFile {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HelpFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HelpFile;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HelpFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The setter opens no file itself. It only hands the text over.
                this.ocx.HelpFile = value;
            }
        }

        /// <summary>
        /// HelpTopicNumber is the only int-typed property in the class. It takes the full Int32
        /// range, whereas the short members cannot hold values above 32767.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027080)]
        public virtual int HelpTopicNumber {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HelpTopicNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HelpTopicNumber;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HelpTopicNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Negative topic numbers are passed through like any other int.
                this.ocx.HelpTopicNumber = value;
            }
        }

        /// <summary>
        /// Even with this flag set, a Help click reaches .NET code only if HelpButtonClick has a
        /// subscriber, as RaiseOnHelpButtonClick shows.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027079)]
        public virtual bool HelpButtonVis {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HelpButtonVis", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HelpButtonVis;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HelpButtonVis", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HelpButtonVis = value;
            }
        }

        /// <summary>
        /// AAMWAmbiguity is the only bool in the class hidden from the property grid. The other
        /// bools stay visible there.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027078)]
        [Browsable(false)]
        public virtual bool AAMWAmbiguity {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AAMWAmbiguity", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AAMWAmbiguity;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AAMWAmbiguity", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AAMWAmbiguity = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027077)]
        public virtual string AAInterpretation {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AAInterpretation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AAInterpretation;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AAInterpretation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AAInterpretation = value;
            }
        }

        /// <summary>
        /// The flag has a setter, so code can clear it. The wrapper itself never resets it, and a
        /// read just reports what the control holds.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027076)]
        public virtual bool CancelButtonClicked {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CancelButtonClicked", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CancelButtonClicked;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CancelButtonClicked", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CancelButtonClicked = value;
            }
        }

        /// <summary>
        /// NoOfAtoms has no setter, so any assignment fails at compile time rather than at run
        /// time.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027075)]
        public virtual short NoOfAtoms {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NoOfAtoms", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.NoOfAtoms;
            }
        }

        /// <summary>
        /// Atom, AtomSubscript and AtomWtPercent are read-only objects whose runtime type the
        /// control decides. Test them with is or as before casting, because a wrong direct cast
        /// throws InvalidCastException.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027074)]
        public virtual object Atom {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Atom", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Atom;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027073)]
        public virtual object AtomSubscript {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AtomSubscript", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AtomSubscript;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027072)]
        public virtual object AtomWtPercent {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AtomWtPercent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AtomWtPercent;
            }
        }

        /// <summary>
        /// The result is an untyped VARIANT. The wrapper does not interpret it, so any success or
        /// failure signal must be read by the caller.
        /// </summary>
        public virtual object ReadAAfromProfile() {
            // MethodInvoke marks this failure as a method call rather than a property access.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReadAAfromProfile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The returned object passes through untouched. A null result is not turned into an
            // exception here.
            return this.ocx.ReadAAfromProfile();
        }

        /// <summary>
        /// This returns an untyped VARIANT for the same reason as ReadAAfromProfile.
        /// </summary>
        public virtual object WriteAAtoProfile() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteAAtoProfile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Reading and writing the profile are independent calls. Nothing in the wrapper orders
            // them or keeps state between them.
            return this.ocx.WriteAAtoProfile();
        }

        /// <summary>
        /// The short result comes straight from the control. It is neither mapped nor checked here.
        /// </summary>
        public virtual short ShowAmbiguousAtoms() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowAmbiguousAtoms", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The control is called directly, so this runs on the calling thread and returns only
            // when the control returns.
            return this.ocx.ShowAmbiguousAtoms();
        }

        /// <summary>
        /// All four arguments are passed by reference, so the control may overwrite any of them,
        /// including the input formula. Pass copies if the originals must survive.
        /// </summary>
        public virtual void FindSubscript(ref string inputMolFormula, ref string outputMolFormula, ref string atomSubscript, ref short x) {
            // C# requires every ref argument to be definitely assigned before the call. Even
            // outputMolFormula and x need starting values, for example string output =
            // string.Empty; short x = 0;.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FindSubscript", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The caller's own variables are passed through to the control. Whatever it writes
            // back is in them when this returns, and nothing is copied or restored on this side.
            this.ocx.FindSubscript(ref inputMolFormula, ref outputMolFormula, ref atomSubscript, ref x);
        }

        /// <summary>
        /// This uses a generated delegate type whose event-args come from the control. The handlers
        /// run on whatever thread the multicaster is called on.
        /// </summary>
        public event __Molecule_OKButtonClickEventHandler OKButtonClick;

        /// <summary>
        /// This is a plain EventHandler because the Help click carries no data beyond sender and
        /// EventArgs.
        /// </summary>
        public event System.EventHandler HelpButtonClick;

        /// <summary>
        /// The multicaster must exist before the cookie, because the cookie registers that object
        /// as the sink on the control's __Molecule connection point. If either step throws, the
        /// catch leaves the wrapper working with no events raised.
        /// </summary>
        protected override void CreateSink() {
            // Both assignments share one try block. If the cookie constructor fails,
            // eventMulticaster is set while cookie stays null, and no error reaches the caller.
            try {
                // Each CreateSink call builds a new multicaster, replacing any earlier one held in
                // the field.
                this.eventMulticaster = new AxMoleculeEventMulticaster(this);
                // ocx is read here, so this step relies on AttachInterfaces having already stored
                // the control. The typeof argument names the event interface that the connection
                // is made for.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(MolControl.__Molecule));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// If CreateSink failed, cookie is still null here and Disconnect throws. The catch absorbs
        /// that, so teardown goes on either way.
        /// </summary>
        protected override void DetachSink() {
            try {
                // Every exception from Disconnect is swallowed, not just the null-cookie case, so
                // the event connection cannot interrupt teardown.
                this.cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// This is the only place ocx is assigned. If GetOcx returns nothing or the cast to
        /// _Molecule fails, ocx stays null and every member below throws
        /// InvalidActiveXStateException instead of calling into COM.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                // An explicit cast on a COM object asks that object for the interface. Success
                // therefore depends on what the registered control supports, not on its .NET
                // class.
                this.ocx = ((MolControl._Molecule)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// The delegate is copied to a local so that a handler removed after the null check cannot
        /// turn the call into a null invocation. With no subscribers the event is simply dropped.
        /// </summary>
        internal void RaiseOnOKButtonClick(object sender, __Molecule_OKButtonClickEvent e) {
            __Molecule_OKButtonClickEventHandler handler;
            // Reading the field once fixes the invocation list for this raise, because delegates
            // are immutable. Handlers added during the call first run on the next event.
            handler = this.OKButtonClick;
            if ((handler != null)) {
                // Handlers run in the order they subscribed. If one throws, the remaining handlers
                // are skipped and the exception propagates to whoever called this method.
                handler(sender, e);
            }
        }

        /// <summary>
        /// This uses the same local copy as the OK event. The sender is whatever the multicaster
        /// passes, not necessarily this wrapper.
        /// </summary>
        internal void RaiseOnHelpButtonClick(object sender, System.EventArgs e) {
            System.EventHandler handler;
            // As with the OK event, the list is captured once, so changes to subscriptions during
            // the raise apply only to later clicks.
            handler = this.HelpButtonClick;
            if ((handler != null)) {
                // e is forwarded exactly as received rather than replaced with EventArgs.Empty.
                // Handlers see whatever object the multicaster supplied, and the same ordering and
                // exception rules apply as for OKButtonClick.
                handler(sender, e);
            }
        }
    }
}
