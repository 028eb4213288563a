/*
 * Declares the COM dispatch interface of a Modbus control. InterfaceType 2 makes every call go
 * through IDispatch, so each member is found by its DispId, not by its position here. Most members
 * take a short Handle first. The Read, Preset and Force methods take that handle with a slave ID,
 * start address, quantity and update rate. The Update, IsBusy and GetResult methods, the indexed
 * accessors and the array methods then take the same handle. OpenConnection and CloseConnection
 * take no handle and apply to the control as a whole.
 */
namespace MBAXPLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// TypeLibType 0x1010 combines the hidden and dispatchable type flags. The Guid must equal the
    /// interface id the registered control exposes, or the cast from the COM object fails.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1010), Guid("00ce2d84-06ec-4714-87c4-31cb8314b159"), InterfaceType((short) 2)]
    public interface _DMbaxp
    {
        /// <summary>
        /// DispIds 0x11 to 0x1b, plus 30 further down, are the Modbus request methods, and each
        /// returns a bool. A Handle passed here is the key the later calls and events use.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x11)]
        bool ReadHoldingRegisters(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x12)]
        bool UpdateEnable(short Handle);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x13)]
        bool UpdateDisable(short Handle);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(20)]
        bool UpdateOnce(short Handle);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x15)]
        bool ReadInputRegisters(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x16)]
        bool ReadCoilStatus(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x17)]
        bool ReadInputStatus(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x18)]
        bool PresetSingleRegister(short Handle, short SlaveID, int Address, int UpdateRate);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x19)]
        bool ForceSingleCoil(short Handle, short SlaveID, int Address, int UpdateRate);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1a)]
        bool ForceMultipleCoils(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1b)]
        bool PresetMultipleRegisters(short Handle, short SlaveID, int Address, short Quantity, int UpdateRate);
        /// <summary>
        /// Each get_/set_ pair shares one DispId, so IDispatch sees one indexed property with a get
        /// and a put. The setter's last argument, p2, is the value being stored.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(40), SpecialName]
        short get_Coil(short Handle, short Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(40), SpecialName]
        void set_Coil(short Handle, short Index, short p2);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x29), SpecialName]
        int get_Long(short Handle, short Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x29)]
        void set_Long(short Handle, short Index, int p2);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2a), SpecialName]
        float get_Float(short Handle, short Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x2a)]
        void set_Float(short Handle, short Index, float p2);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2b), SpecialName]
        double get_Double(short Handle, short Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x2b)]
        void set_Double(short Handle, short Index, double p2);
        /// <summary>
        /// The Swap properties have their own DispIds, 0x2c to 0x2e, separate from Long, Float and
        /// Double at 0x29 to 0x2b. Reading one does not go through the other.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2c), SpecialName]
        int get_LongSwap(short Handle, short Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x2c)]
        void set_LongSwap(short Handle, short Index, int p2);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2d), SpecialName]
        float get_FloatSwap(short Handle, short Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x2d)]
        void set_FloatSwap(short Handle, short Index, float p2);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2e), SpecialName]
        double get_DoubleSwap(short Handle, short Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(0x2e)]
        void set_DoubleSwap(short Handle, short Index, double p2);
        /// <summary>
        /// DispIds 0x1c and 0x1d sit between the request and property ranges. Only the DispId
        /// matters for dispatch, so the order of declarations here has no effect.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1c)]
        bool OpenConnection();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1d)]
        void CloseConnection();
        /// <summary>
        /// Carries separate read and write address and quantity pairs under one Handle and one
        /// update rate.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(30)]
        bool ReadWriteMultipleRegisters(short Handle, short SlaveID, int ReadAddress, short ReadQuantity, int WriteAddress, short WriteQuantity, int UpdateRate);
        /// <summary>
        /// GetLastError and IsConnected take no handle. IsBusy and GetResult take one, so only
        /// those two can report on a single request.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1f)]
        short GetLastError();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x20)]
        bool IsBusy(short Handle);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x21)]
        short GetResult(short Handle);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x22)]
        bool IsConnected();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x23)]
        short ReadRegisterArray(short Handle, short Index, short Quantity, ref short pRegisters);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x24)]
        short WriteRegisterArray(short Handle, short Index, short Quantity, ref short pRegister);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x25)]
        short ReadCoilArray(short Handle, short Index, short Quantity, ref short pCoils);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x26)]
        short WriteCoilArray(short Handle, short Index, short Quantity, ref short pCoils);
        /// <summary>
        /// DispId -552 is the standard dispatch id for an About box.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-552)]
        void AboutBox();
        /// <summary>
        /// The key string is marshalled as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2f)]
        short LicenseKey([MarshalAs(UnmanagedType.BStr)] string key);
    }
}
