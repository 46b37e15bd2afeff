// Stand-in for the zkemkeeper COM class CZKEM: a plain class whose members work on the simulated
// terminal of libterminals.so. Enroll numbers are the users' numbers as text; templates are the
// records' bytes as text. Device numbers are accepted as passed.
using System;
using System.Text;
using N = Terminals.Native;

namespace zkemkeeper
{
    public class CZKEM
    {
        int user = -1;          // the user SSR_GetAllUserInfo returned last
        string card = "";       // the user's card: read by GetStrCardNumber, set for SSR_SetUserInfo

        public bool Connect_Net(string IPAdd, int Portl) => N.T_ConnectNet(IPAdd, Portl);
        public void Disconnect() => N._Disconnect(0);
        public bool EnableDevice(int dwMachineNumber, bool bFlag) => N._EnableDevice(dwMachineNumber, bFlag ? 1 : 0);
        public bool GetLastError(ref int dwErrorCode) { N._GetLastError(ref dwErrorCode, 0); return true; }
        public bool RefreshData(int dwMachineNumber) => N._EnableDevice(dwMachineNumber, 1);

        public bool ReadGeneralLogData(int dwMachineNumber) => N.FK_LoadGeneralLogData(0, 1) == 1;
        public bool ReadAllGLogData(int dwMachineNumber) => N.FK_LoadGeneralLogData(0, 0) == 1;

        public bool SSR_GetGeneralLogData(int dwMachineNumber, ref string dwEnrollNumber, ref int dwVerifyMode, ref int dwInOutMode, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute, ref int dwSecond, ref int dwWorkCode)
        {
            int enroll = 0;
            double date = 0;
            if (N.FK_GetGeneralLogData(0, ref enroll, ref dwVerifyMode, ref dwInOutMode, ref date) != 1) return false;
            DateTime t = DateTime.FromOADate(date);
            dwEnrollNumber = enroll.ToString();
            dwYear = t.Year; dwMonth = t.Month; dwDay = t.Day; dwHour = t.Hour; dwMinute = t.Minute; dwSecond = t.Second;
            dwWorkCode = 0;
            return true;
        }

        public bool ReadAllUserID(int dwMachineNumber) { user = -1; return N.T_UserCount() >= 0 && N._EnableDevice(dwMachineNumber, 1); }
        public bool ReadAllTemplate(int dwMachineNumber) => N._EnableDevice(dwMachineNumber, 1);

        public bool SSR_GetAllUserInfo(int dwMachineNumber, ref string dwEnrollNumber, ref string Name, ref string Password, ref int Privilege, ref bool Enabled)
        {
            int enroll = 0, en = 0;
            string name = "", pwd = "";
            card = "";
            if (!N.T_GetUser(++user, ref enroll, ref name, ref card, ref pwd, ref Privilege, ref en)) return false;
            dwEnrollNumber = enroll.ToString(); Name = name; Password = pwd; Enabled = en != 0;
            return true;
        }

        public bool GetStrCardNumber(ref string ACardNumber) { ACardNumber = card; return true; }
        public bool SetStrCardNumber(string ACardNumber) { card = ACardNumber; return true; }

        public bool SSR_SetUserInfo(int dwMachineNumber, string dwEnrollNumber, string Name, string Password, int Privilege, bool Enabled)
        {
            bool ok = N.T_SetUser(int.Parse(dwEnrollNumber), Name, card, Password, Privilege, Enabled ? 1 : 0);
            card = "";
            return ok;
        }

        public bool GetUserTmpExStr(int dwMachineNumber, string dwEnrollNumber, int dwFingerIndex, ref int Flag, ref string TmpData, ref int TmpLength)
        {
            if (!GetText(dwEnrollNumber, dwFingerIndex, ref TmpData, ref TmpLength)) return false;
            Flag = 1;
            return true;
        }

        public bool GetUserFaceStr(int dwMachineNumber, string dwEnrollNumber, int dwFaceIndex, ref string TmpData, ref int TmpLength) => GetText(dwEnrollNumber, dwFaceIndex, ref TmpData, ref TmpLength);

        public bool SetUserTmpExStr(int dwMachineNumber, string dwEnrollNumber, int dwFingerIndex, int Flag, string TmpData) => SetText(dwEnrollNumber, dwFingerIndex, TmpData);
        public bool SetUserFaceStr(int dwMachineNumber, string dwEnrollNumber, int dwFaceIndex, string TmpData, int TmpLength) => SetText(dwEnrollNumber, dwFaceIndex, TmpData);

        static bool GetText(string enroll, int idx, ref string text, ref int length)
        {
            int priv = 0, pwd = 0;
            byte[] data = N.GetEnroll(int.Parse(enroll), idx, ref priv, ref pwd);
            if (data == null) return false;
            text = Encoding.ASCII.GetString(data);
            length = data.Length;
            return true;
        }

        static bool SetText(string enroll, int idx, string text)
        {
            byte[] data = Encoding.ASCII.GetBytes(text ?? "");
            return N.T_PutEnroll(int.Parse(enroll), idx, -1, data, data.Length, 0);
        }
    }
}
