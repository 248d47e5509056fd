// Stand-in for Android's Bluetooth: the paired printers are named by the environment variable
// ANDROID_BLUETOOTH_PAIRED (names separated by ';'). Set but empty, none is paired; not set, the
// device has no adapter. What a printer receives is appended to
// <LocalApplicationData>/bluetooth/<name>.txt, so that a print can be read back.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace Android.Bluetooth
{
    public class BluetoothAdapter
    {
        const string Paired = "ANDROID_BLUETOOTH_PAIRED";

        public static BluetoothAdapter DefaultAdapter =>
            Environment.GetEnvironmentVariable(Paired) == null ? null : new BluetoothAdapter();

        public ICollection<BluetoothDevice> BondedDevices =>
            (Environment.GetEnvironmentVariable(Paired) ?? "")
                .Split(';', StringSplitOptions.RemoveEmptyEntries | StringSplitOptions.TrimEntries)
                .Select(name => new BluetoothDevice(name)).ToList();
    }

    public class BluetoothDevice
    {
        internal BluetoothDevice(string name)
        {
            Name = name;
        }

        public string Name { get; }

        public BluetoothSocket CreateRfcommSocketToServiceRecord(Java.Util.UUID uuid)
        {
            return new BluetoothSocket(Name);
        }
    }

    public class BluetoothSocket
    {
        readonly string name;

        internal BluetoothSocket(string name)
        {
            this.name = name;
        }

        public Stream OutputStream { get; private set; }

        public void Connect()
        {
            string folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "bluetooth");
            Directory.CreateDirectory(folder);
            OutputStream = new FileStream(Path.Combine(folder, name + ".txt"), FileMode.Append);
        }

        public void Close()
        {
            OutputStream?.Dispose();
        }
    }
}
