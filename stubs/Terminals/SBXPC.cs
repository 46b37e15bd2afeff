// Stand-in for the SBXPC ActiveX control: a plain control whose members work on the simulated
// terminal of libterminals.so (the same code as its native twin SBXPCDLL.dll). Device numbers
// are accepted as passed; one terminal is open at a time. Buffers pass as their addresses.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using N = Terminals.Native;

namespace AxSBXPCLib
{
    public class AxSBXPC : Control, ISupportInitialize
    {
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        // Switched the ActiveX control to .NET marshalling; nothing to switch here.
        public void DotNET() { }

        public bool ConnectTcpip(int dwMachineNumber, string lpszIPAddress, int dwPortNumber, int dwPassWord) => N._ConnectTcpip(dwMachineNumber, lpszIPAddress, dwPortNumber, dwPassWord);
        public bool ConnectSerial(int dwMachineNumber, int dwCommPort, int dwBaudRate) => N._ConnectSerial(dwMachineNumber, dwCommPort, dwBaudRate);
        public int ConnectP2p(string lpszDeviceID, string lpszIPAddress, int dwPortNumber, int dwPassWord, ref int dwErrorCode) => N._ConnectP2p(lpszDeviceID, lpszIPAddress, dwPortNumber, dwPassWord, ref dwErrorCode);
        public void Disconnect() => N._Disconnect(0);
        public bool EnableDevice(int dwMachineNumber, int bFlag) => N._EnableDevice(dwMachineNumber, bFlag);
        public bool GetLastError(ref int dwErrorCode) { N._GetLastError(ref dwErrorCode, 0); return true; }

        public bool ReadGeneralLogData(int dwMachineNumber) => N._ReadGeneralLogData(dwMachineNumber);
        public bool ReadAllGLogData(int dwMachineNumber) => N._ReadAllGLogData(dwMachineNumber);
        public bool GetGeneralLogData(int dwMachineNumber, ref int dwTMachineNumber, ref int dwEnrollNumber, ref int dwSMachineNumber, ref int dwVerifyMode, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute, ref int dwSecond)
            => N._GetGeneralLogData(dwMachineNumber, ref dwTMachineNumber, ref dwEnrollNumber, ref dwSMachineNumber, ref dwVerifyMode, ref dwYear, ref dwMonth, ref dwDay, ref dwHour, ref dwMinute, ref dwSecond);
        public bool GetAllGLogData(int dwMachineNumber, ref int dwTMachineNumber, ref int dwEnrollNumber, ref int dwSMachineNumber, ref int dwVerifyMode, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute, ref int dwSecond)
            => N._GetGeneralLogData(dwMachineNumber, ref dwTMachineNumber, ref dwEnrollNumber, ref dwSMachineNumber, ref dwVerifyMode, ref dwYear, ref dwMonth, ref dwDay, ref dwHour, ref dwMinute, ref dwSecond);
        public bool EmptyGeneralLogData(int dwMachineNumber) => N._EmptyGeneralLogData(dwMachineNumber);

        public bool ReadAllUserID(int dwMachineNumber) => N._ReadAllUserID(dwMachineNumber);
        public bool GetAllUserID(int dwMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber, ref int dwBackupNumber, ref int dwPrivilege, ref int dwEnable)
            => N._GetAllUserID(dwMachineNumber, ref dwEnrollNumber, ref dwEMachineNumber, ref dwBackupNumber, ref dwPrivilege, ref dwEnable);
        public bool GetEnrollData1(int dwMachineNumber, int dwEnrollNumber, int dwBackupNumber, ref int dwPrivilege, long pEnrollData, ref int dwPassword)
            => N._GetEnrollData1(dwMachineNumber, dwEnrollNumber, dwBackupNumber, ref dwPrivilege, new IntPtr(pEnrollData), ref dwPassword);
        public bool SetEnrollData1(int dwMachineNumber, int dwEnrollNumber, int dwBackupNumber, int dwPrivilege, long pEnrollData, int dwPassword)
            => N._SetEnrollData1(dwMachineNumber, dwEnrollNumber, dwBackupNumber, dwPrivilege, new IntPtr(pEnrollData), dwPassword);
        public bool DeleteEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber) => N._DeleteEnrollData(dwMachineNumber, dwEnrollNumber, dwEMachineNumber, dwBackupNumber);
        public bool EmptyEnrollData(int dwMachineNumber) => N._EmptyEnrollData(dwMachineNumber);
        public bool ClearKeeperData(int dwMachineNumber) => N._ClearKeeperData(dwMachineNumber);
        public bool ModifyPrivilege(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, int dwPrivilege) => N._ModifyPrivilege(dwMachineNumber, dwEnrollNumber, dwEMachineNumber, dwBackupNumber, dwPrivilege);
        public bool SetUserName1(int dwMachineNumber, int dwEnrollNumber, string lpszUserName) => N._SetUserName1(dwMachineNumber, dwEnrollNumber, lpszUserName);

        public bool GetCompanyName1(int dwMachineNumber, ref string lpszCompanyName) => N._GetCompanyName1(dwMachineNumber, ref lpszCompanyName);
        public bool SetCompanyName1(int dwMachineNumber, int vKind, string lpszCompanyName) => N._SetCompanyName1(dwMachineNumber, vKind, lpszCompanyName);
        public bool GetSerialNumber(int dwMachineNumber, ref string lpszSerialNumber) => N._GetSerialNumber(dwMachineNumber, ref lpszSerialNumber);
        public bool GetDeviceTime(int dwMachineNumber, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute, ref int dwSecond, ref int dwDayOfWeek)
            => N._GetDeviceTime(dwMachineNumber, ref dwYear, ref dwMonth, ref dwDay, ref dwHour, ref dwMinute, ref dwSecond, ref dwDayOfWeek);
        public bool SetDeviceTime(int dwMachineNumber) => N._SetDeviceTime(dwMachineNumber);
        public bool GetDeviceStatus(int dwMachineNumber, int dwStatus, ref int dwValue) => N._GetDeviceStatus(dwMachineNumber, dwStatus, ref dwValue);
        public bool GetDeviceInfo(int dwMachineNumber, int dwInfo, ref int dwValue) => N._GetDeviceInfo(dwMachineNumber, dwInfo, ref dwValue);

        public bool GeneralOperationXML(ref string lpszReqNResXML) => N._GeneralOperationXML(0, ref lpszReqNResXML);
        public void XML_AddString(ref string lpszXML, string lpszTag, string lpszValue) => N._XML_AddString(ref lpszXML, lpszTag, lpszValue);
        public void XML_AddInt(ref string lpszXML, string lpszTag, int nValue) => N._XML_AddInt(ref lpszXML, lpszTag, nValue);
        public void XML_AddLong(ref string lpszXML, string lpszTag, int nValue) => N._XML_AddInt(ref lpszXML, lpszTag, nValue);
        public bool XML_ParseBinaryLong(string lpszXML, string lpszTag, long pData, int nLength) => N._XML_ParseBinaryLong(lpszXML, lpszTag, new IntPtr(pData), nLength);
    }
}
