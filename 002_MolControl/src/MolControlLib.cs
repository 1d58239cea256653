namespace MolControl
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Instances are created by COM from this class ID; the members carry no body and every call
    /// goes to the registered component.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(0x20)]
    [Guid("4A73A56F-BE20-11D3-8317-93257A679D48")]
    [ComSourceInterfaces("MolControl.__Molecule\0\0")]
    [ComImport]
    public class MoleculeClass : _Molecule, Molecule, __Molecule_Event
    {
        /// <summary>
        /// All four strings and the short are in/out, so the component may overwrite any of them;
        /// callers must pass variables, not literals.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60030031)]
        public virtual extern void FindSubscript([In, Out, MarshalAs(UnmanagedType.BStr)] ref string InputMolFormula, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string OutputMolFormula, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string AtomSubscript, [In, Out] ref short x);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60030037)]
        public virtual extern short ShowAmbiguousAtoms();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x60030039)]
        public virtual extern object WriteAAtoProfile();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x6003003a)]
        public virtual extern object ReadAAfromProfile();
    }

    [ComImport]
    [InterfaceType(2)]
    [Guid("A73819E9-0024-437F-9145-A0349B85921D")]
    [TypeLibType(0x1090)]
    public interface __Molecule
    {
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        void HelpButtonClick();
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        void OKButtonClick([In, Out] ref bool AAOKClick);
    }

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
    }

    [ComVisible(false)]
    [TypeLibType(0x10)]
    public delegate void __Molecule_HelpButtonClickEventHandler();
    [ComVisible(false)]
    [TypeLibType(0x10)]
    public delegate void __Molecule_OKButtonClickEventHandler([In, Out] ref bool AAOKClick);

    [ClassInterface(ClassInterfaceType.None)]
    public sealed class __Molecule_SinkHelper : __Molecule
    {
        public __Molecule_OKButtonClickEventHandler m_OKButtonClickDelegate;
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
                this.m_OKButtonClickDelegate(ref a);
            }
        }

        public void HelpButtonClick()
        {
            if (this.m_HelpButtonClickDelegate != null)
            {
                this.m_HelpButtonClickDelegate();
            }
        }

        internal __Molecule_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OKButtonClickDelegate = null;
            this.m_HelpButtonClickDelegate = null;
        }
    }
}
