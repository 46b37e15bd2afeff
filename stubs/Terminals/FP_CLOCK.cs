// Stand-in for the FP_CLOCK ActiveX control: a plain control whose members work on the simulated
// terminal of libterminals.so. The port settings (IsUSB, CommPort and Baudrate, or SetIPAddress)
// choose how OpenCommPort connects; device numbers are accepted as passed.
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using N = Terminals.Native;

namespace AxFP_CLOCKLib
{
    public class AxFP_CLOCK : Control, ISupportInitialize
    {
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        enum Port { Serial, Usb, Network }
        Port port;
        bool usb;
        int commPort;
        string ip;
        int ipPort, ipPassword;

        public bool IsUSB { get { return usb; } set { usb = value; if (value) port = Port.Usb; } }
        public int CommPort { get { return commPort; } set { commPort = value; port = Port.Serial; } }
        public int Baudrate { get; set; }

        public bool SetIPAddress(string lpszIPAddress, int dwPortNumber, int dwPassWord)
        {
            ip = lpszIPAddress; ipPort = dwPortNumber; ipPassword = dwPassWord; port = Port.Network;
            return true;
        }

        public bool OpenCommPort(int dwMachineNumber)
        {
            switch (port)
            {
                case Port.Network: return N._ConnectTcpip(dwMachineNumber, ip, ipPort, ipPassword);
                case Port.Usb: return N._ConnectSerial(dwMachineNumber, 0, 0);
                default: return commPort != 0 && N._ConnectSerial(dwMachineNumber, commPort, Baudrate);
            }
        }

        public void CloseCommPort() => N._Disconnect(0);
        public bool EnableDevice(int dwMachineNumber, int bFlag) => N._EnableDevice(dwMachineNumber, bFlag);
        public bool GetLastError(ref int dwErrorCode) { N._GetLastError(ref dwErrorCode, 0); return true; }

        public bool ReadGeneralLogData(int dwMachineNumber) => N._ReadGeneralLogData(dwMachineNumber);
        public bool ReadAllGLogData(int dwMachineNumber) => N._ReadAllGLogData(dwMachineNumber);

        // The verify word is inout * 256 + verify mode; it is written last, after the in/out
        // mode and work code.
        public bool GetGeneralLogDataWithSecond(int dwMachineNumber, ref int dwTMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber, ref int dwVerifyMode, ref int dwInOutMode, ref int dwWorkCode, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute, ref int dwSecond)
        {
            int verify = 0;
            if (!N._GetGeneralLogData(dwMachineNumber, ref dwTMachineNumber, ref dwEnrollNumber, ref dwEMachineNumber, ref verify, ref dwYear, ref dwMonth, ref dwDay, ref dwHour, ref dwMinute, ref dwSecond)) return false;
            dwWorkCode = 0;
            dwInOutMode = verify / 256;
            dwVerifyMode = verify;
            return true;
        }

        public bool GetAllGLogDataWithSecond(int dwMachineNumber, ref int dwTMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber, ref int dwVerifyMode, ref int dwInOutMode, ref int dwWorkCode, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute, ref int dwSecond)
            => GetGeneralLogDataWithSecond(dwMachineNumber, ref dwTMachineNumber, ref dwEnrollNumber, ref dwEMachineNumber, ref dwVerifyMode, ref dwInOutMode, ref dwWorkCode, ref dwYear, ref dwMonth, ref dwDay, ref dwHour, ref dwMinute, ref dwSecond);

        public bool EmptyGeneralLogData(int dwMachineNumber) => N._EmptyGeneralLogData(dwMachineNumber);

        public bool ReadAllUserID(int dwMachineNumber) => N._ReadAllUserID(dwMachineNumber);
        public bool GetAllUserID(int dwMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber, ref int dwBackupNumber, ref int dwPrivilege, ref int dwEnable)
            => N._GetAllUserID(dwMachineNumber, ref dwEnrollNumber, ref dwEMachineNumber, ref dwBackupNumber, ref dwPrivilege, ref dwEnable);

        // The template fills the array handed over (wrapped or not), or comes back as a new byte
        // array when none is.
        public bool GetEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, ref int dwPrivilege, ref object dwEnrollData, ref int dwPassWord)
        {
            var wrapper = dwEnrollData as VariantWrapper;
            var array = (wrapper != null ? wrapper.WrappedObject : dwEnrollData) as Array;
            byte[] data = N.GetEnroll(dwEnrollNumber, dwBackupNumber, ref dwPrivilege, ref dwPassWord);
            if (data == null) return false;
            if (array == null) dwEnrollData = data;
            else
            {
                Buffer.BlockCopy(data, 0, array, 0, Math.Min(data.Length, Buffer.ByteLength(array)));
                // As COM hands a by-reference variant back: the array itself, no longer wrapped.
                dwEnrollData = array;
            }
            return true;
        }

        public bool SetEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, int dwPrivilege, object dwEnrollData, int dwPassWord)
        {
            byte[] data = N.Bytes(dwEnrollData);
            return N.T_PutEnroll(dwEnrollNumber, dwBackupNumber, dwPrivilege, data, data.Length, dwPassWord);
        }

        public bool GetEnrollPhotoCS(int dwMachineNumber, int dwEnrollNumber, ref int dwPhotoSize, IntPtr pPhotoImage) => N.FK_GetEnrollPhoto(0, dwEnrollNumber, pPhotoImage, ref dwPhotoSize) == 1;
        public bool SetEnrollPhotoCS(int dwMachineNumber, int dwEnrollNumber, int dwPhotoSize, IntPtr pPhotoImage) => N.FK_SetEnrollPhoto(0, dwEnrollNumber, pPhotoImage, dwPhotoSize) == 1;

        public bool DeleteEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber) => N._DeleteEnrollData(dwMachineNumber, dwEnrollNumber, dwEMachineNumber, dwBackupNumber);
        public bool EmptyEnrollData(int dwMachineNumber) => N._EmptyEnrollData(dwMachineNumber);
        public bool ClearKeeperData(int dwMachineNumber) => N._ClearKeeperData(dwMachineNumber);
        public bool ModifyPrivilege(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, int dwPrivilege) => N._ModifyPrivilege(dwMachineNumber, dwEnrollNumber, dwEMachineNumber, dwBackupNumber, dwPrivilege);

        // The name comes as a string, or wrapped in a VariantWrapper as for the ActiveX.
        public bool SetUserName(int dwCommand, int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, ref object dwUserName)
        {
            var wrapper = dwUserName as VariantWrapper;
            return N._SetUserName1(dwMachineNumber, dwEnrollNumber, Convert.ToString(wrapper != null ? wrapper.WrappedObject : dwUserName));
        }

        public bool GetDeviceTime(int dwMachineNumber, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute, ref int dwDayOfWeek)
        {
            int second = 0;
            return N._GetDeviceTime(dwMachineNumber, ref dwYear, ref dwMonth, ref dwDay, ref dwHour, ref dwMinute, ref second, ref dwDayOfWeek);
        }

        public bool GetDeviceStatus(int dwMachineNumber, int dwStatus, ref int dwValue) => N._GetDeviceStatus(dwMachineNumber, dwStatus, ref dwValue);
        public bool GetSerialNumber(int dwMachineNumber, ref string lpszSerialNumber) => N._GetSerialNumber(dwMachineNumber, ref lpszSerialNumber);
    }
}
