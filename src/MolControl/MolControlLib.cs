/*
 * Declares the managed side of a COM molecule component: MoleculeClass stands for the component,
 * and `new Molecule()` creates one through the CoClass link. Outgoing calls pass through _Molecule
 * by vtable slot or dispatch ID, so each member's order and DispId must match the component's.
 * Strings cross as BSTRs and `object` members as VARIANTs. Events flow the other way: the
 * component invokes __Molecule methods with dispatch IDs 1 and 2 on a __Molecule_SinkHelper, which
 * hands each call to the delegate it holds. __Molecule_Event ties the managed OKButtonClick and
 * HelpButtonClick events to that source interface and to its event provider.
 */
namespace MolControl
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Instances are created by COM from this class ID; the members carry no body and every call
    /// goes to the registered component.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FControl)]
    [Guid("4A73A56F-BE20-11D3-8317-93257A679D48")]
    [ComSourceInterfaces("MolControl.__Molecule\0\0")]
    [ComImport]
    public class MoleculeClass : _Molecule, Molecule, __Molecule_Event
    {
        /// <summary>
        /// Declared here because the class implements _Molecule, which has the same member. The
        /// class members keep the interface's names and order so that each extern member lines up
        /// with the matching interface slot.
        /// </summary>
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void _VtblGap7_482();
        /// <summary>
        /// All four strings and the short are in/out, so the component may overwrite any of them;
        /// callers must pass variables, not literals.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60030031)]
        public virtual extern void FindSubscript([In, Out, MarshalAs(UnmanagedType.BStr)] ref string InputMolFormula, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string OutputMolFormula, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string AtomSubscript, [In, Out] ref short x);
        /// <summary>
        /// The short result comes straight back from the component with no managed check.
        /// Late-bound callers reach the same method through DispId 0x60030037, which
        /// _Molecule.ShowAmbiguousAtoms also uses.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60030037)]
        public virtual extern short ShowAmbiguousAtoms();
        /// <summary>
        /// The result is a VARIANT unpacked into the .NET type that matches its content, and a
        /// VT_EMPTY result arrives as null. Check the runtime type before casting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x60030039)]
        public virtual extern object WriteAAtoProfile();
        /// <summary>
        /// Like WriteAAtoProfile, this takes no arguments and returns a VARIANT, so the caller's
        /// type depends on what the component puts in it. For example, a VT_BSTR arrives as a
        /// string and a VT_I2 arrives as a short.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x6003003a)]
        public virtual extern object ReadAAfromProfile();
        /// <summary>
        /// Travels as a BSTR in both directions. Assigning null sends a null BSTR, and a null BSTR
        /// read back becomes null rather than an empty string.
        /// </summary>
        [DispId(1745027119)]
        public virtual extern string MolecularFormula { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Typed as object and marshalled as a VARIANT, so both reads and writes carry a type tag.
        /// For example, assigning a boxed double sends VT_R8, and what comes back depends on the
        /// variant type the component stores.
        /// </summary>
        [DispId(1745027118)]
        public virtual extern object MolecularWeight { [return: MarshalAs(UnmanagedType.Struct)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.Struct)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// This and each following short property through inx are read/write 16-bit values. A
        /// larger int has to be cast to short to be assigned, and in an unchecked context the cast
        /// wraps: (short)40000 becomes -25536.
        /// </summary>
        [DispId(1745027117)]
        public virtual extern short bk { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027116)]
        public virtual extern short bi { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027115)]
        public virtual extern short cd { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027114)]
        public virtual extern short cf { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027113)]
        public virtual extern short cs { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027112)]
        public virtual extern short co { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027111)]
        public virtual extern short cu { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027110)]
        public virtual extern short dy { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027109)]
        public virtual extern short hf { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027108)]
        public virtual extern short ho { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027107)]
        public virtual extern short nd { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027106)]
        public virtual extern short np { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027105)]
        public virtual extern short ni { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027104)]
        public virtual extern short nb { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027103)]
        public virtual extern short no { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027102)]
        public virtual extern short os { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027101)]
        public virtual extern short pd { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027100)]
        public virtual extern short pt { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027099)]
        public virtual extern short pu { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027098)]
        public virtual extern short po { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027097)]
        public virtual extern short pb { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027096)]
        public virtual extern short sc { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027095)]
        public virtual extern short si { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027094)]
        public virtual extern short sn { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027093)]
        public virtual extern short sb { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027092)]
        public virtual extern short tc { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027091)]
        public virtual extern short tb { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027090)]
        public virtual extern short th { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027089)]
        public virtual extern short ti { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027088)]
        public virtual extern short yb { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Last of the run of short properties; the dispatch IDs keep falling by one into the bool
        /// and string properties below.
        /// </summary>
        [DispId(1745027087)]
        public virtual extern short inx { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// In this COM interface a managed bool crosses as VARIANT_BOOL, so true travels as -1 and
        /// false as 0.
        /// </summary>
        [DispId(1745027086)]
        public virtual extern bool OtherSettingsAAChecked { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027085)]
        public virtual extern bool OtherSettingsAAVis { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027084)]
        public virtual extern string OtherSettingsApp { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027083)]
        public virtual extern string ConfigFileName { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027082)]
        public virtual extern short AmbiguousAtomPairs { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027081)]
        public virtual extern string HelpFile { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// The only int property, so it carries 32 bits where the short properties carry 16.
        /// </summary>
        [DispId(1745027080)]
        public virtual extern int HelpTopicNumber { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027079)]
        public virtual extern bool HelpButtonVis { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027078)]
        public virtual extern bool AAMWAmbiguity { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027077)]
        public virtual extern string AAInterpretation { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(1745027076)]
        public virtual extern bool CancelButtonClicked { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// No setter is declared, so assigning to it from C# does not compile. Its value can only
        /// change inside the component.
        /// </summary>
        [DispId(1745027075)]
        public virtual extern short NoOfAtoms { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Read-only VARIANT; like AtomSubscript and AtomWtPercent, callers receive whatever type
        /// the component places in it and must check before casting.
        /// </summary>
        [DispId(1745027074)]
        public virtual extern object Atom { [return: MarshalAs(UnmanagedType.Struct)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(1745027073)]
        public virtual extern object AtomSubscript { [return: MarshalAs(UnmanagedType.Struct)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(1745027072)]
        public virtual extern object AtomWtPercent { [return: MarshalAs(UnmanagedType.Struct)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Subscribing goes through the event provider named on __Molecule_Event rather than
        /// through this class, and the handler receives the bool by reference.
        /// </summary>
        public virtual extern event __Molecule_OKButtonClickEventHandler OKButtonClick;
        public virtual extern event __Molecule_HelpButtonClickEventHandler HelpButtonClick;
    }

    /// <summary>
    /// Declared as dispatch-only, so the component raises events through IDispatch::Invoke using
    /// DISPIDs 1 and 2, not through a vtable. A sink's method names and signatures must match these
    /// two so that the runtime can map each ID to a method.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("A73819E9-0024-437F-9145-A0349B85921D")]
    [TypeLibType(0x1090)]
    public interface __Molecule
    {
        /// <summary>
        /// Dispatch ID 1 carries no arguments and returns nothing, so the component gets no data
        /// back from this event.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        void HelpButtonClick();
        /// <summary>
        /// Dispatch ID 2 passes one bool by reference, and the component reads back the value left
        /// after the handlers run.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        void OKButtonClick([In, Out] ref bool AAOKClick);
    }

    /// <summary>
    /// No InterfaceType is given, so the interface is treated as dual. Managed callers go through
    /// its vtable, where slot order matters, while late-bound clients use the DispIds. It shares
    /// its GUID with Molecule.
    /// </summary>
    [ComImport]
    [Guid("1948FDB7-9E3B-4687-A415-4EE478F8F896")]
    [TypeLibType(0x10d0)]
    public interface _Molecule
    {
        /// <summary>
        /// Placeholder for seven earlier vtable slots; it keeps FindSubscript and the later methods
        /// at their vtable positions. Removing or reordering it would misroute every call.
        /// </summary>
        [SpecialName]
        void _VtblGap7_482();
        /// <summary>
        /// Matches MoleculeClass.FindSubscript in DispId and position. When the component writes a
        /// new BSTR into an in/out string, the marshaller converts it into a new managed string, so
        /// the caller's variable may refer to a different string after the call.
        /// </summary>
        [DispId(0x60030031)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FindSubscript([In, Out, MarshalAs(UnmanagedType.BStr)] ref string InputMolFormula, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string OutputMolFormula, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string AtomSubscript, [In, Out] ref short x);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60030037)]
        short ShowAmbiguousAtoms();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60030039)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object WriteAAtoProfile();
        [DispId(0x6003003a)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ReadAAfromProfile();
        /// <summary>
        /// From here the dispatch IDs fall by one with no gap, from 1745027119 on MolecularFormula
        /// down to 1745027072 on AtomWtPercent, across 48 properties. MoleculeClass repeats each
        /// number, and both sides must stay paired.
        /// </summary>
        [DispId(1745027119)]
        string MolecularFormula { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(1745027118)]
        object MolecularWeight { [return: MarshalAs(UnmanagedType.Struct)] get; [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        /// <summary>
        /// In the vtable, each read/write property takes two slots, getter then setter. Inserting
        /// one such property mid-list would therefore shift every later slot by two and send calls
        /// to the wrong component methods.
        /// </summary>
        [DispId(1745027117)]
        short bk { get; [param: In] set; }
        [DispId(1745027116)]
        short bi { get; [param: In] set; }
        [DispId(1745027115)]
        short cd { get; [param: In] set; }
        [DispId(1745027114)]
        short cf { get; [param: In] set; }
        [DispId(1745027113)]
        short cs { get; [param: In] set; }
        [DispId(1745027112)]
        short co { get; [param: In] set; }
        [DispId(1745027111)]
        short cu { get; [param: In] set; }
        [DispId(1745027110)]
        short dy { get; [param: In] set; }
        [DispId(1745027109)]
        short hf { get; [param: In] set; }
        [DispId(1745027108)]
        short ho { get; [param: In] set; }
        [DispId(1745027107)]
        short nd { get; [param: In] set; }
        [DispId(1745027106)]
        short np { get; [param: In] set; }
        [DispId(1745027105)]
        short ni { get; [param: In] set; }
        [DispId(1745027104)]
        short nb { get; [param: In] set; }
        [DispId(1745027103)]
        short no { get; [param: In] set; }
        [DispId(1745027102)]
        short os { get; [param: In] set; }
        [DispId(1745027101)]
        short pd { get; [param: In] set; }
        [DispId(1745027100)]
        short pt { get; [param: In] set; }
        [DispId(1745027099)]
        short pu { get; [param: In] set; }
        [DispId(1745027098)]
        short po { get; [param: In] set; }
        [DispId(1745027097)]
        short pb { get; [param: In] set; }
        [DispId(1745027096)]
        short sc { get; [param: In] set; }
        [DispId(1745027095)]
        short si { get; [param: In] set; }
        [DispId(1745027094)]
        short sn { get; [param: In] set; }
        [DispId(1745027093)]
        short sb { get; [param: In] set; }
        [DispId(1745027092)]
        short tc { get; [param: In] set; }
        [DispId(1745027091)]
        short tb { get; [param: In] set; }
        [DispId(1745027090)]
        short th { get; [param: In] set; }
        [DispId(1745027089)]
        short ti { get; [param: In] set; }
        [DispId(1745027088)]
        short yb { get; [param: In] set; }
        [DispId(1745027087)]
        short inx { get; [param: In] set; }
        [DispId(1745027086)]
        bool OtherSettingsAAChecked { get; [param: In] set; }
        [DispId(1745027085)]
        bool OtherSettingsAAVis { get; [param: In] set; }
        [DispId(1745027084)]
        string OtherSettingsApp { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(1745027083)]
        string ConfigFileName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(1745027082)]
        short AmbiguousAtomPairs { get; [param: In] set; }
        [DispId(1745027081)]
        string HelpFile { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(1745027080)]
        int HelpTopicNumber { get; [param: In] set; }
        [DispId(1745027079)]
        bool HelpButtonVis { get; [param: In] set; }
        [DispId(1745027078)]
        bool AAMWAmbiguity { get; [param: In] set; }
        [DispId(1745027077)]
        string AAInterpretation { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(1745027076)]
        bool CancelButtonClicked { get; [param: In] set; }
        /// <summary>
        /// Read-only here as well, so this property takes one vtable slot rather than two.
        /// </summary>
        [DispId(1745027075)]
        short NoOfAtoms { get; }
        [DispId(1745027074)]
        object Atom { [return: MarshalAs(UnmanagedType.Struct)] get; }
        [DispId(1745027073)]
        object AtomSubscript { [return: MarshalAs(UnmanagedType.Struct)] get; }
        [DispId(1745027072)]
        object AtomWtPercent { [return: MarshalAs(UnmanagedType.Struct)] get; }
    }

    /// <summary>
    /// The CoClass attribute lets C# compile `new Molecule()` into creating a MoleculeClass
    /// instance. The GUID matches _Molecule, so querying the object for this interface returns the
    /// same dual interface. It adds no members and only combines the methods and the events.
    /// </summary>
    [ComImport]
    [Guid("1948FDB7-9E3B-4687-A415-4EE478F8F896")]
    [CoClass(typeof(MoleculeClass))]
    public interface Molecule : _Molecule, __Molecule_Event
    {
    }

    /// <summary>
    /// Not exposed to COM. The attribute names __Molecule as the source interface and
    /// __Molecule_EventProvider as the type that the runtime uses when handlers are added or
    /// removed.
    /// </summary>
    [ComVisible(false)]
    [ComEventInterface(typeof(__Molecule), typeof(__Molecule_EventProvider))]
    public interface __Molecule_Event
    {
        /// <summary>
        /// Handlers receive the button flag by reference, so whatever they leave in it returns to
        /// the component.
        /// </summary>
        event __Molecule_OKButtonClickEventHandler OKButtonClick;
        event __Molecule_HelpButtonClickEventHandler HelpButtonClick;
    }

    /// <summary>
    /// Takes no parameters, matching dispatch ID 1 on __Molecule.
    /// </summary>
    [ComVisible(false)]
    public delegate void __Molecule_HelpButtonClickEventHandler();
    /// <summary>
    /// Handlers must declare a ref bool parameter. When several handlers are combined, the same
    /// variable is passed to each one in turn. Each sees the value left by the one before, and the
    /// last write is what reaches the component.
    /// </summary>
    [ComVisible(false)]
    public delegate void __Molecule_OKButtonClickEventHandler([In, Out] ref bool AAOKClick);

    /// <summary>
    /// Exposes only __Molecule to COM, so the component's Invoke calls with DISPIDs 1 and 2 land on
    /// the two methods below.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class __Molecule_SinkHelper : __Molecule
    {
        /// <summary>
        /// Forwarding target for dispatch ID 2. While it is null, calls from the component return
        /// without effect.
        /// </summary>
        public __Molecule_OKButtonClickEventHandler m_OKButtonClickDelegate;
        /// <summary>
        /// Forwarding target for dispatch ID 1; it follows the same null rule as the OK delegate.
        /// </summary>
        public __Molecule_HelpButtonClickEventHandler m_HelpButtonClickDelegate;
        /// <summary>
        /// Connection cookie for the event connection point; starts at 0 here and only holds a live
        /// value once the sink is advised.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Called by the COM object through dispatch ID 2. The flag is passed by reference, so a
        /// handler that changes it sends the new value back to the component.
        /// </summary>
        public void OKButtonClick(ref bool a)
        {
            // Raising an event with no subscriber is a no-op rather than a null-delegate call, so
            // COM may fire before anything is attached.
            if (this.m_OKButtonClickDelegate != null)
            {
                // Passes the caller's variable itself rather than a copy, so a handler's
                // assignment is visible in `a` when this method returns.
                this.m_OKButtonClickDelegate(ref a);
            }
        }

        /// <summary>
        /// Dispatch ID 1 lands here with no arguments, so nothing flows back to the component.
        /// </summary>
        public void HelpButtonClick()
        {
            // Same null guard as in OKButtonClick: a help click that arrives before a delegate is
            // attached is ignored.
            if (this.m_HelpButtonClickDelegate != null)
            {
                // Any exception from the handler propagates out of this method to the component's
                // call.
                this.m_HelpButtonClickDelegate();
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can create sinks. A new sink forwards nothing
        /// until its delegate fields are assigned.
        /// </summary>
        internal __Molecule_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OKButtonClickDelegate = null;
            this.m_HelpButtonClickDelegate = null;
        }
    }
}
