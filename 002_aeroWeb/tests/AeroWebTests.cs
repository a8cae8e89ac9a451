/*
 * Tests run the aeroWeb client against a local Python HTTP service started once for the test
 * class. The fixture takes the port from the service's first output line, sends WebRequest traffic
 * there through the default proxy, and gathers every later output line on a background thread.
 * Tests pick the form bodies that follow "POST " lines to see what the client sent. Other tests
 * compare CallWebReg's result properties and its error texts in English and German.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Net;
using System.Threading;
using aeroWeb;
using Xunit;

// Starts the activation service's stand-in from stubs/ and points the client at it through the proxy setting.
public class ActivationServiceStandIn : IDisposable
{
    private readonly Process service;
    private readonly List<string> printed = new List<string>();

    public ActivationServiceStandIn()
    {
        // -u keeps Python's output unbuffered, so each line reaches the redirected pipe as soon as
        // it is printed; the script is looked up in the test output folder.
        service = Process.Start(new ProcessStartInfo("/usr/bin/python3", "-u activation_service.py 0")
        {
            WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory,
            UseShellExecute = false,
            RedirectStandardOutput = true
        });
        string first = service.StandardOutput.ReadLine();
        // The thread is a background thread so it does not keep the test process alive, and the
        // lock matters because PostedForms reads the same list from the test thread.
        new Thread(() =>
        {
            string line;
            while ((line = service.StandardOutput.ReadLine()) != null)
                lock (printed) printed.Add(line);
        }) { IsBackground = true }.Start();
        WebRequest.DefaultWebProxy = new WebProxy("http://127.0.0.1:" + first.Split(' ').Last());
    }

    // The form data of each POST the stand-in has printed so far.
    public List<string> PostedForms()
    {
        // This is a pause, not a handshake: it gives the reader thread time to collect the lines
        // printed for the last request.
        Thread.Sleep(200);
        // A form is any line right after one starting with "POST ": for the lines POST /reg, a=1,
        // GET /x the result is a=1.
        lock (printed)
            return printed.Where((line, index) => index > 0 && printed[index - 1].StartsWith("POST ")).ToList();
    }

    public void Dispose()
    {
        service.Kill();
    }
}

/// <summary>
/// The class fixture shares one service with all tests here, while each test gets a fresh instance
/// and so a fresh CallWebReg.
/// </summary>
public class AeroWebTests : IClassFixture<ActivationServiceStandIn>
{
    private readonly ActivationServiceStandIn service;
    private readonly CallWebReg reg = new CallWebReg();

    public AeroWebTests(ActivationServiceStandIn service)
    {
        this.service = service;
        SActivationData data = new SActivationData();
        data.SerialNumber = "SN-4711";
        data.EmailAddress = "pilot@example.org";
        data.UserRegData = "";
        data.LastName = "Müller";
        reg.Init(data);
    }

    private static string Message(string code)
    {
        return new CallWebReg().GetLongErrorMessageString(code);
    }

    [Fact]
    public void TransformTwiceGivesTheInputBack()
    {
        string once = StringTransform.Transform("Luxembourg Airports");

        Assert.NotEqual("Luxembourg Airports", once);
        Assert.Equal("Luxembourg Airports", StringTransform.Transform(once));
    }

    [Fact]
    public void TestCallReadsTheRefusalAndAsksForTheCountAgain()
    {
        // The service is shared, so only forms posted after this count belong to this test.
        int before = service.PostedForms().Count;

        reg.TestCall();

        Assert.Equal("", reg.TestKey);
        Assert.Equal(Message("0"), reg.TestRet);
        Assert.Equal("-1", reg.TestActCount);
        List<string> forms = service.PostedForms().Skip(before).ToList();
        // TestCall posts twice. Its first form carries the serial number and the last name, with ü
        // encoded as %u00fc.
        Assert.Equal(2, forms.Count);
        Assert.Contains("serialnumber=SN-4711", forms[0]);
        Assert.Contains("&lastname=M%u00fcller&", forms[0]);
    }

    [Fact]
    public void RefusedActivationIsNotOne()
    {
        reg.ResetCall();

        Assert.Equal("", reg.TestResRet);
    }

    [Fact]
    public void RefusedRemovalReadsItsTwoBlocks()
    {
        reg.RemoveCall();

        Assert.Equal("", reg.TestRemRet);
        Assert.Equal("0", reg.TestActCount);
    }

    [Fact]
    public void EachReturnCodeGivesItsMessage()
    {
        string nl = Environment.NewLine;
        Assert.Equal("The type of identification is not valid." + nl, Message("0"));
        Assert.Equal("", Message("1"));
        Assert.Equal("Your country is not supported." + nl, Message("2"));
        Assert.Equal("The e-mail address was not changed." + nl, Message("3"));
        Assert.Equal("The fax number is not valid." + nl, Message("4"));
        Assert.Equal("Fax numbers are not supported for your country." + nl, Message("5"));
        Assert.Equal("The fax number is mandatory." + nl, Message("6"));
        Assert.Equal("The telephone number is not valid." + nl, Message("7"));
        Assert.Equal("Telephone numbers are not supported for your country." + nl, Message("8"));
        Assert.Equal("The telephone number is mandatory." + nl, Message("9"));
        Assert.Equal("The state or province is not valid." + nl, Message("A"));
        Assert.Equal("States or provinces are not supported for your country." + nl, Message("B"));
        Assert.Equal("The state or province is mandatory." + nl, Message("C"));
        Assert.Equal("The activation service could not process the request." + nl, Message("D"));
        // A code that is not one character counts as the first one.
        Assert.Equal(Message("0"), Message("12"));
        Assert.Equal(Message("0"), Message(""));
    }

    [Fact]
    public void MessagesAreGermanUnderAGermanUICultureAndEnglishUnderAnyOther()
    {
        // GetValue reads the current UI culture on every call, so switching the thread's culture
        // switches the language at once, and fr-FR falls back to English. The finally block
        // restores the culture for later tests on this thread.
        CultureInfo before = Thread.CurrentThread.CurrentUICulture;
        try
        {
            Thread.CurrentThread.CurrentUICulture = new CultureInfo("de-DE");
            Assert.Equal("Die Faxnummer ist ungültig." + Environment.NewLine, Message("4"));
            Thread.CurrentThread.CurrentUICulture = new CultureInfo("fr-FR");
            Assert.Equal("The fax number is not valid." + Environment.NewLine, Message("4"));
        }
        finally
        {
            Thread.CurrentThread.CurrentUICulture = before;
        }
    }
}
