// STAND-IN, not the real thing: the vendor's USB ADC ActiveX control (a COM control that can't be had
// here), with the USB board it drives and the I2C demo board on that board's bus (devices).
// CreateObject("TORMETIA.USBADCX") finds it by its ProgId. One board answers, as device 0.
// Inputs, read when a value is read (invariant-culture numbers, unset is 0):
//   USBADCX_CH0  volts at the board's ADC channel 0
//   USBADCX_AIN  volts at the I2C ADC's input
//   USBADCX_TEMP degrees Celsius at the I2C temperature sensor
// Every transfer, and the device number and speed when they change, is printed on standard output.
namespace UsbAdcxStandIn
{
    using System;
    using System.Collections.Generic;
    using System.Globalization;
    using System.Linq;
    using System.Runtime.InteropServices;
    using TORMETIA;

    [ProgId("TORMETIA.USBADCX")]
    public class USBADCX : IUSBADCX
    {
        private readonly Dictionary<int, Chip> bus = new Dictionary<int, Chip>
        {
            { 0x20, new Chip(11, 0x00) },  // port expander with 8 LEDs; register 9 is the output latch
            { 0x48, new Chip(2, 0x00) },   // DAC: pointer byte, then two data bytes
            { 0x49, new Sensor(2, () => (int)Math.Round(Input("USBADCX_TEMP") * 256)) },  // register 0: degrees, 1/256 degrees; 1: config
            { 0x4D, new Sensor(1, () => Math.Max(0, Math.Min(4095, (int)Math.Round(Input("USBADCX_AIN") * 4095 / 5.01)))) },  // 12-bit ADC
            { 0x50, new Chip(256, 0xFF) }, // 24C02 EEPROM, erased
        };
        private int deviceNo;
        private TxI2C_Speed speed;

        public int ADC_DeviceNo
        {
            get { return deviceNo; }
            set
            {
                if (value != deviceNo) Console.WriteLine("USBADCX device " + value);
                deviceNo = value;
            }
        }

        public TxI2C_Speed I2C_Speed
        {
            get { return speed; }
            set
            {
                if (value != speed) Console.WriteLine("USBADCX speed " + value);
                speed = value;
            }
        }

        // Channel 0 in millivolts.
        public int ADC_CH0
        {
            get { return deviceNo == 0 ? (int)Math.Round(Input("USBADCX_CH0") * 1000) : 0; }
        }

        public void I2C_Stream(object WriteData, int ReadLen, ref object ReadData)
        {
            byte[] bytes = ParseHex(WriteData);
            ReadData = bytes.Length == 0 ? "" : Transfer(bytes[0] >> 1, bytes.Skip(1).ToArray(), ReadLen);
        }

        public void I2C_Write(int Slave, int Reg, int Data)
        {
            Transfer(Slave, new[] { (byte)Reg, (byte)Data }, 0);
        }

        public void I2C_ReadEEPROM(TxI2C_Epromtype Eprom, int Addr, int Len, ref object Data)
        {
            Data = Transfer(0x50, new[] { (byte)Addr }, Len);
        }

        public void I2C_WriteEEPROM(TxI2C_Epromtype Eprom, int Addr, object Data)
        {
            Transfer(0x50, new[] { (byte)Addr }.Concat(ParseHex(Data)).ToArray(), 0);
        }

        public void HexToValue(object Hex, ref int Value)
        {
            string digits = string.Concat(Tokens(Hex));
            Value = digits.Length == 0 ? 0 : Convert.ToInt32(digits, 16);
        }

        public stdole.IFontDisp get_Font() { throw new NotImplementedException(); }
        public void let_Font(stdole.IFontDisp Value) { throw new NotImplementedException(); }
        public void set_Font(ref stdole.IFontDisp Value) { throw new NotImplementedException(); }
        public void I2C_Read(int Slave, int Reg, ref object Data) { throw new NotImplementedException(); }
        public void I2C_ReadEEPROMbyte(TxI2C_Epromtype Eprom, int Addr, ref int Data) { throw new NotImplementedException(); }
        public void ADC_ChannelEnabled(int ChannelNo, ref int Enabled) { throw new NotImplementedException(); }
        public void ADC_EnableChannel(int ChannelNo) { throw new NotImplementedException(); }
        public void ADC_DisableChannel(int ChannelNo) { throw new NotImplementedException(); }

        // Writes to and then reads from the chip at a 7-bit address; "" where no board or chip answers.
        private string Transfer(int slave, byte[] write, int readLen)
        {
            Chip chip;
            if (deviceNo != 0 || !bus.TryGetValue(slave, out chip)) return "";
            if (write.Length > 0)
            {
                chip.Write(write);
                Console.WriteLine("I2C 0x{0:X2} write {1}", slave, ToHex(write));
            }
            if (readLen <= 0) return "";
            byte[] read = chip.Read(readLen);
            Console.WriteLine("I2C 0x{0:X2} read {1}", slave, ToHex(read));
            return ToHex(read);
        }

        private static string[] Tokens(object hex)
        {
            return Convert.ToString(hex, CultureInfo.InvariantCulture).Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
        }

        private static byte[] ParseHex(object hex)
        {
            return Tokens(hex).Select(t => Convert.ToByte(t, 16)).ToArray();
        }

        private static string ToHex(byte[] bytes)
        {
            return string.Join(" ", bytes.Select(b => b.ToString("X2")));
        }

        private static double Input(string name)
        {
            string text = Environment.GetEnvironmentVariable(name);
            return string.IsNullOrEmpty(text) ? 0 : double.Parse(text, CultureInfo.InvariantCulture);
        }
    }

    // A chip with a register file: the first byte written sets the register pointer, the rest are
    // written from it on; reads go on from the pointer.
    internal class Chip
    {
        protected readonly byte[] Regs;
        protected int Pointer;

        public Chip(int size, byte erased)
        {
            Regs = Enumerable.Repeat(erased, size).ToArray();
        }

        public void Write(byte[] data)
        {
            Pointer = data[0] % Regs.Length;
            foreach (byte b in data.Skip(1))
            {
                Regs[Pointer] = b;
                Pointer = (Pointer + 1) % Regs.Length;
            }
        }

        public virtual byte[] Read(int len)
        {
            var result = new byte[len];
            for (int i = 0; i < len; i++)
            {
                result[i] = Regs[Pointer];
                Pointer = (Pointer + 1) % Regs.Length;
            }
            return result;
        }
    }

    // A chip whose register 0 reads as a 16-bit measurement, high byte first.
    internal class Sensor : Chip
    {
        private readonly Func<int> measure;

        public Sensor(int size, Func<int> measure) : base(size, 0x00)
        {
            this.measure = measure;
        }

        public override byte[] Read(int len)
        {
            if (Pointer != 0) return base.Read(len);
            int value = measure();
            return Enumerable.Range(0, len).Select(i => (byte)(i % 2 == 0 ? value >> 8 : value)).ToArray();
        }
    }
}
