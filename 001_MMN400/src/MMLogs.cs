/*
 * Holds the format constants for device history files in the Mod, Log and Rpt families. It also
 * provides a header check that tells which format version a file is, and helpers that read raw
 * fields from a file or turn stored numeric codes into display text. Every file-reading method
 * opens its own read-only stream by file name and allows other programs to read and write the file
 * meanwhile. Calls therefore need no order and share no open handle, but each call re-reads the
 * file. The cur* fields are public state that no method of this class reads or writes.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.IO;

namespace MM_N400
{
    public class MMLogs
    {
        ///////////////////////////////////////////////////////////////////////////////////////////

        // Declare constants

        public const short ftypeInvalid = -1;
        /// <summary>
        /// Mod, Log and Rpt (0, 3, 6) are the family codes that GetFileType expects as its request.
        /// Versions 2 and 3 of each family follow that code, but version 4 sits at 10, 11 and 12,
        /// so a code's family cannot be found by a range check.
        /// </summary>
        public const short ftypeMod = 0;
        public const short ftypeMod2 = 1;
        public const short ftypeMod3 = 2;
        public const short ftypeMod4 = 10;
        public const short ftypeLog = 3;
        public const short ftypeLog2 = 4;
        public const short ftypeLog3 = 5;
        public const short ftypeLog4 = 11;
        public const short ftypeRpt = 6;
        public const short ftypeRpt2 = 7;
        public const short ftypeRpt3 = 8;
        public const short ftypeRpt4 = 12;

        ///////////////////////////////////////////////////////////////////////////////////////////

        // Declare properties of a history file

        public bool curFileOpen;
        /// <summary>
        /// Public state for the history file in use; the methods below take a file name instead and
        /// leave these fields untouched.
        /// </summary>
        public String curFilename;
        public short curFileType;
        public String curTempFilename;
        public DateTime curLogStart;				//start
        public DateTime curLogEnd;					//end
        public int curDOULen;
        public short curDisplayFlags;
        public String curFDate, curEDate;
        public short curLastOpen;

        ///////////////////////////////////////////////////////////////////////////////////////////

        //List Box Parameter Index
        public const short ou1Hour = 1;
        public const string ou1HourText = "1 Hour";
        public const short ou2Hour = 2;
        public const string ou2HourText = "2 Hour";
        /// <summary>
        /// List codes run 1 to 4 and each is paired with its display text. The code is a position,
        /// not an hour count: ou4Hour is 3 and ou6Hour is 4.
        /// </summary>
        public const short ou4Hour = 3;
        public const string ou4HourText = "4 Hour";
        public const short ou6Hour = 4;
        public const string ou6HourText = "6 Hour";

        /// <summary>
        /// There are two parallel tables of field positions, lptr and l2ptr, and the same field has
        /// different values in each, e.g. Location is 17 versus 76. UnitType and UnitMode swap
        /// places, 5 and 6 in lptr versus 6 and 5 in l2ptr. SN, FWVersion, HOUIvl and MMType have
        /// no l2ptr counterpart.
        /// </summary>
        public const short lptrSN = 3;
        public const short lptrUnitType = 5;
        public const short l2ptrUnitType = 6;
        public const short lptrUnitMode = 6;
        public const short l2ptrUnitMode = 5;
        public const short lptrFWVersion = 7;
        public const short lptrPsswd = 9;
        public const short l2ptrPsswd = 33;
        public const short lptrCHour = 15;
        public const short l2ptrCHour = 71;
        public const short lptrHOUIvl = 16;
        public const short lptrLocation = 17;
        /// <summary>
        /// From Location through LoLimit, neighbouring entries in both tables step by 25, e.g.
        /// Location 17 to Company 42 and l2 76 to 101. LoLimit, HiLimit and MMType then step by 5.
        /// </summary>
        public const short l2ptrLocation = 76;
        public const short lptrCompany = 42;
        public const short l2ptrCompany = 101;
        public const short lptrAddress = 67;
        public const short l2ptrAddress = 126;
        public const short lptrCity = 92;
        public const short l2ptrCity = 151;
        public const short lptrState = 117;
        public const short l2ptrState = 176;
        public const short lptrZip = 142;
        public const short l2ptrZip = 201;
        public const short lptrModel = 167;
        public const short l2ptrModel = 226;
        public const short lptrOdorant = 192;
        public const short l2ptrOdorant = 251;
        public const short lptrLoLimit = 217;
        public const short l2ptrLoLimit = 276;
        public const short lptrHiLimit = 222;
        public const short l2ptrHiLimit = 281;
        public const short lptrMMType = 227;

        /// <summary>
        /// Record kinds are 0 or distinct powers of two from 1 to 64, so several kinds can be
        /// combined in one value with bitwise OR and tested with AND. The recl constant beside a
        /// kind holds its paired size value, e.g. recParm 4 with 130 and Event and Alarm with 14;
        /// recDOU has no recl partner.
        /// </summary>
        public const short recNone = 0;
        public const short recLogStart = 1;
        public const int reclLogStart = 2;
        public const short recLogEnd = 2;
        public const int reclLogEnd = 2;
        public const short recParm = 4;
        public const int reclParm = 130;
        public const short recEvent = 8;
        public const int reclEvent = 14;
        public const short recAlarm = 16;
        public const int reclAlarm = 14;
        public const short recDOU = 32;
        public const short recLOU = 64;
        public const short reclLOU = 18;

        // Identifier for different log entries

        public const byte nibLogStart = 0;
        public const byte nibStartStop = 1;
        public const byte nibAlarm = 2;
        public const byte nibParam = 3;
        public const byte nibOU = 4;
        public const byte nibLogEnd = 15;

        // log text strings

        public const string textStartLog = "*** Start of Log ***";
        public const string textEndLog = "*** End of Log ***";
        public const string textParmLogged = "----- Parameters Logged -----";
        public const string textParmChange = "----- Parameter Change -----";
        public const string textEvent = "<> <> Event <> <>";
        public const string textNoAlarms = "No Alarms";
        public const string textPwrUpReset = "System Power Up";
        public const string textTimeChange = "System Time Changed";
        public const string textCallOutAttempt = "Alarm Callout Attempted";
        public const string textSystemStarted = "System Started";
        public const string textSystemStopped = "System Stopped";
        public const string textStandbyOn = "Standby On";
        public const string textStandbyOff = "Standby Off";
        public const string textMMLockOn = "Remote ELLEDEX Lock On";
        public const string textMMLockOff = "Remote ELLEDEX Lock Off";
        public const string textRemoteInhibitOn = "Remote Inhibit On";
        public const string textRemoteInhibitOff = "Remote Inhibit Off";
        public const string textAlarmSwitchOn = "Alarm Switch On";
        public const string textAlarmSwitchOff = "Alarm Switch Off";
        public const string textBatteryOn = "Battery Alarm On";
        public const string textBatteryOff = "Battery Alarm Off";
        public const string textPumpFailOn = "Pump Failure Alarm On";
        public const string textPumpFailOff = "Pump Failure Alarm Off";
        public const string textOverPumpOn = "Pump Overpump Alarm On";
        public const string textOverPumpOff = "Pump Overpump Alarm Off";
        public const string textUnderPumpOn = "Pump Underpump Alarm On";
        public const string textUnderPumpOff = "Pump Underpump Alarm Off";
        public const string textLowFlowNAOn = "Signal Low-Flow Non-Alarm On";
        public const string textLowFlowNAOff = "Signal Low-Flow Non-Alarm Off";
        public const string textNoFlowNAOn = "Signal No-Flow Non-Alarm On";
        public const string textNoFlowNAOff = "Signal No-Flow Non-Alarm Off";
        public const string textLOSOn = "Signal Loss-of-Signal Alarm On";
        public const string textLOSOff = "Signal Loss-of-Signal Alarm Off";
        public const string textOverFlowNAOn = "Signal Over-Flow Non-Alarm On";
        public const string textOverFlowNAOff = "Signal Over-Flow Non-Alarm Off";
        public const string textOverFlowOn = "Signal Over-Flow Alarm On";
        public const string textOverFlowOff = "Signal Over-Flow Alarm Off";
        public const string textVerLeakOn = "Verometer Leakage Alarm On";
        public const string textVerLeakOff = "Verometer Leakage Alarm Off";
        public const string textVerFVOn = "Verometer Fill-Valve Alarm On";
        public const string textVerFVOff = "Verometer Fill-Valve Alarm Off";
        public const string textVerFRNAOn = "Verometer Fill-Rate Non-Alarm On";
        public const string textVerFRNAOff = "Verometer Fill-Rate Non-Alarm Off";
        public const string textVerFROn = "Verometer Fill-Rate Alarm On";
        public const string textVerFROff = "Verometer Fill-Rate Alarm Off";
        public const string textVerOFNAOn = "Verometer Over-Fill Non-Alarm On";
        public const string textVerOFNAOff = "Verometer Over-Fill Non-Alarm Off";
        public const string textVerOFOn = "Verometer Over-Fill Alarm On";
        public const string textVerOFOff = "Verometer Over-Fill Alarm Off";
        public const string textVerSFOn = "Verometer Slow-Fill Alarm On";
        public const string textVerSFOff = "Verometer Slow-Fill Alarm Off";
        public const string textVerNFOn = "Verometer No-Fill Alarm On";
        public const string textVerNFOff = "Verometer No-Fill Alarm Off";
        public const string textVerCableOn = "Verometer Cable Alarm On";
        public const string textVerCableOff = "Verometer Cable Alarm Off";
        public const string textTankHiOn = "Odorant Tank High Alarm On";
        public const string textTankHiOff = "Odorant Tank High Alarm Off";
        public const string textTankLoOn = "Odorant Tank Low Alarm On";
        public const string textTankLoOff = "Odorant Tank Low Alarm Off";
        public const string textExpHiOn = "Verometer Expansion Tank High Alarm On";
        public const string textExpHiOff = "Verometer Expansion Tank High Alarm Off";
        public const string textExpLoOn = "Verometer Expansion Tank Low Alarm On";
        public const string textExpLoOff = "Verometer Expansion Tank Low Alarm Off";
        public const string textExpCableOn = "Verometer Expansion Tank Cable Alarm On";
        public const string textExpCableOff = "Verometer Expansion Tank Cable Alarm Off";
        public const string textFVDiffHiOn = "Verometer Odorant Inlet High Alarm On";
        public const string textFVDiffHiOff = "Verometer Odorant Inlet High Alarm Off";
        public const string textFVDiffLoOn = "Verometer Odorant Inlet Low Alarm On";
        public const string textFVDiffLoOff = "Verometer Odorant Inlet Low Alarm Off";
        public const string textFVDiffCableOn = "Verometer Odorant Inlet Cable Alarm On";
        public const string textFVDiffCableOff = "Verometer Odorant Inlet Cable Alarm Off";

        public const string textDOU = "DOU";
        public const string textHOU = "HOU";
        public const string textLOU = "LOU";

        /////////////////////////////////////////////////////////////////////////////////////////


        // Class constructor - default.
        public MMLogs()
        {

        }

        /////////////////////////////////////////////////////////////////////////////////////////

        // General use functions

        public bool ValidToLoad(String fname, short ftype)
        {
            // GetFileType opens and reads the file, so a missing or too-short file raises its
            // exception from this call.
            GetFileType(fname, ftype);

            return false;
        }

        ////////////////////////////////////////////////

        public short GetFileType(String fname, short ftype)
        {
            // The result stays ftypeInvalid when ftype is not ftypeMod, ftypeLog or ftypeRpt, or
            // when the first two bytes match neither start pattern for that family.
            Int16 r = ftypeInvalid;

            // The file is opened read-only and shared, so another program may keep it open while
            // it is read.
            using (BinaryReader br = new BinaryReader(File.Open(fname, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)))
            {
                // A file shorter than two bytes makes ReadByte throw EndOfStreamException before
                // any check runs.
                byte first_byte = br.ReadByte();          //Read the first two bytes of the file
                byte second_byte = br.ReadByte();

                if (ftype == MMLogs.ftypeMod)      //Get the type of file will be opening
                {
                    // For a Mod request, 55 AA at the start gives Mod2. AA 55 leads to bytes 6–7,
                    // where 55 AA gives Mod4; otherwise AA 55 at bytes 14–15 gives Mod3, and
                    // anything else gives invalid. The two start patterns exclude each other, so
                    // at most one branch runs.
                    if ((first_byte == 0x55) && (second_byte == 0xAA))
                        r = ftypeMod2;                       //MODFILE2
                    if ((first_byte == 0xAA) && (second_byte == 0x55))
                    {
                        // Setting Position past the end does not throw, but the next ReadByte
                        // does. A file with a matching start that is under 8 bytes, or under 16
                        // for the second check, therefore throws instead of returning invalid.
                        br.BaseStream.Position = 6;
                        byte byte3 = br.ReadByte();
                        byte byte4 = br.ReadByte();
                        if ((byte3 == 0x55) && (byte4 == 0xAA))
                            r = ftypeMod4;                       //MODFILE4	
                        else
                        {
                            br.BaseStream.Position = 14;
                            byte byte7 = br.ReadByte();
                            byte byte8 = br.ReadByte();
                            if ((byte7 == 0xAA) && (byte8 == 0x55))
                                r = ftypeMod3;                       //MODFILE3
                            else
                                r = ftypeInvalid;
                        }
                    }
                }

                // Log and Rpt use the same byte patterns: 55 AA, or C3 3C followed by 3C C3 at
                // offset 6 or 14. Only the requested ftype decides which family's code comes back.
                if (ftype == ftypeLog)
                {
                    if ((first_byte == 0x55) && (second_byte == 0xAA))
                        r = ftypeLog2;                       //LOGFILE2
                    if ((first_byte == 0xC3) && (second_byte == 0x3C))
                    {
                        br.BaseStream.Position = 6;
                        byte byte3 = br.ReadByte();
                        byte byte4 = br.ReadByte();
                        if ((byte3 == 0x3C) && (byte4 == 0xC3))
                            r = ftypeLog4;                       //LOGFILE4
                        else
                        {
                            // Reached only when bytes 6–7 are not 3C C3; bytes 14–15 then decide
                            // between Log3 and invalid.
                            br.BaseStream.Position = 14;
                            byte byte7 = br.ReadByte();
                            byte byte8 = br.ReadByte();
                            if ((byte7 == 0x3C) && (byte8 == 0xC3))
                                r = ftypeLog3;                       //LOGFILE3
                            else
                                r = ftypeInvalid;
                        }
                    }
                }

                // Same tree as Log, so C3 3C followed by 3C C3 at bytes 6–7 yields ftypeRpt4 (12)
                // here instead of ftypeLog4 (11).
                if (ftype == ftypeRpt)
                {
                    if ((first_byte == 0x55) && (second_byte == 0xAA))
                        r = ftypeRpt2;                       //RPTFILE2
                    if ((first_byte == 0xC3) && (second_byte == 0x3C))
                    {
                        br.BaseStream.Position = 6;
                        byte byte3 = br.ReadByte();
                        byte byte4 = br.ReadByte();
                        if ((byte3 == 0x3C) && (byte4 == 0xC3))
                            r = ftypeRpt4;                       //RPTFILE4
                        else
                        {
                            br.BaseStream.Position = 14;
                            byte byte7 = br.ReadByte();
                            byte byte8 = br.ReadByte();
                            if ((byte7 == 0x3C) && (byte8 == 0xC3))
                                r = ftypeRpt3;                       //RPTFILE3
                            else
                                r = ftypeInvalid;
                        }
                    }
                }
            }
            return r;
        }

        ////////////////////////////////////////////////

        public String ExtractText(String fname, int ptr, int count)
        {
            String r;

            // Each call reopens the file by name. A negative ptr makes the Position setter throw,
            // while a range that runs past the end yields fewer than count bytes instead of an
            // error.
            using (BinaryReader br = new BinaryReader(File.Open(fname, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)))
            {
                br.BaseStream.Position = ptr;
                byte[] b = br.ReadBytes(count);
                // Encoding.Default is the system ANSI code page on .NET Framework but UTF-8 on
                // .NET Core and later, so non-ASCII bytes can decode differently between runtimes.
                // Trailing bytes such as spaces or zeros stay in the string, since nothing trims
                // them.
                r = System.Text.Encoding.Default.GetString(b);  // Return text as String
            }

            return r;
        }

        /////////////////////////////////////////////////

        public int ExtractSN(String fname)
        {
            int i;

            using (BinaryReader br = new BinaryReader(File.Open(fname, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)))
            {
                // Reads the four bytes right after the two start bytes that GetFileType checks.
                // BitConverter uses the machine's byte order, so on little-endian hardware the
                // bytes 01 00 00 00 give 1. A file under 6 bytes yields a short array, and ToInt32
                // then throws.
                br.BaseStream.Position = 2;
                i = BitConverter.ToInt32(br.ReadBytes(4), 0);
            }
            return i;
        }
        ////////////////////////////////////////////////

        public String ExtractPulse(String pulseString)
        {
            String d;

            if (Int32.Parse(pulseString) == 0)
                d = "PPM";
            else
                d = "PPM";

            return d;
        }

        ////////////////////////////////////////////////

        public String ExtractNJEXUnit(String NjexString)
        {
            String d;

            // Int32.Parse reads decimal text and throws on empty or non-numeric input. Any nonzero
            // value, negative included, gives Metric.
            if (Int32.Parse(NjexString) == 0)
                d = "English";
            else
                d = "Metric";

            return d;
        }

        ////////////////////////////////////////////////

        public String ExtractNJEXMode(String NjexString)
        {
            String d;

            // Only 0 maps to Prop. to Time; every other number, e.g. 2 or -1, maps to Prop. to
            // Flow.
            if (Int32.Parse(NjexString) == 0)
                d = "Prop. to Time";
            else
                d = "Prop. to Flow";

            return d;
        }

        ////////////////////////////////////////////////

        public String ExtractNJEXRedundancy(String NjexString)
        {
            String d;
            int n = Int32.Parse(NjexString);

            // Only 0 and 1 are matched; every other value, e.g. 2, 7 or -1, falls through to
            // Backup.
            if (n == 0)
                d = "Default (NBS Output)";
            else if (n == 1)
                d = "Primary";
            else
                d = "Backup";

            return d;
        }

        ////////////////////////////////////////////////

        public String ExtractPowerLoss(String PLString)
        {
            String d;

            // 0 gives Idle and any other parsed number gives Resume; text that is not a plain
            // integer throws before the test.
            if (Int32.Parse(PLString) == 0)
                d = "Idle";
            else
                d = "Resume";

            return d;
        }

        //////////////////////////////////////////////////////

        public String ExtractBulkTankSignal(String BTString)
        {
            String d;

            // 0 gives SYNEVAN and any other number gives Analog. Text such as "1.0" fails
            // Int32.Parse and throws.
            if (Int32.Parse(BTString) == 0)
                d = "SYNEVAN";
            else
                d = "Analog";

            return d;
        }

        ////////////////////////////////////////////////

        public int Convert2Int(String value)
        {
            // Parses hexadecimal text, e.g. "1F" gives 31, and a leading 0x is accepted.
            // "FFFFFFFF" gives -1 because eight hex digits are read as a two's complement value.
            return Convert.ToInt32(value, 16);
        }

        ////////////////////////////////////////////////

        public String ConvertToByteString(String s)
        {
            // Encodes s with the default encoding and returns the decimal text of its first byte,
            // e.g. "A" gives "65". An empty string yields no bytes, so indexing [0] throws. For a
            // character encoded in several bytes, only the first byte is used.
            return Encoding.Default.GetBytes(s)[0].ToString();
        }
    }
}
