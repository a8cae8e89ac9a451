/*
 * Transform is applied a second time to its own output to get the input back, and the transformed
 * form is printed as hex of its UTF-16 bytes. The activation part fills an SActivationData, hands
 * it to CallWebReg.Init, and reads TestKey, TestRet and TestActCount after TestCall.
 */
using System;
using aeroWeb;

// Transforms the string given on the command line and back, then asks the activation service about a serial number.
class Program
{
    static void Main(string[] args)
    {
        string transformed = StringTransform.Transform(args[0]);
        string back = StringTransform.Transform(transformed);
        Console.WriteLine("transformed: " + BitConverter.ToString(System.Text.Encoding.Unicode.GetBytes(transformed)));
        Console.WriteLine("back again:  " + back + " (equal to the input: " + (back == args[0]) + ")");

        SActivationData data = new SActivationData();
        data.SerialNumber = args.Length > 1 ? args[1] : "SN-0001";
        data.EmailAddress = "pilot@example.org";
        data.LastName = "Pilot";
        data.UserRegData = "";
        CallWebReg reg = new CallWebReg();
        reg.Init(data);
        reg.TestCall();
        Console.WriteLine("TestKey:      " + reg.TestKey);
        Console.WriteLine("TestRet:      " + reg.TestRet.Trim());
        Console.WriteLine("TestActCount: " + reg.TestActCount);
    }
}
