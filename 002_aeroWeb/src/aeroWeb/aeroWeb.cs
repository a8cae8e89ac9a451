/*
 * Sends a product activation record to a remote HTTP endpoint and turns the plain-text reply into
 * strings that callers read back through properties. A caller stores the record with Init and then
 * calls ResetCall, RemoveCall or TestCall. Each of these runs one or two requests through a
 * Do*Call method, which clears the results, posts the record as a URL-encoded form and hands the
 * reply stream to a parser. Each parser treats the reply as blocks of non-blank lines separated by
 * blank lines, and fills result fields in block order. Network failures do not throw; they add the
 * WebException status to TestRet.
 */
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Web;

namespace aeroWeb
{
    /// <summary>
    /// Value type, so Init stores a copy, and later changes inside CallWebReg (such as clearing
    /// BShop) do not reach the caller's instance.
    /// </summary>
    public struct SActivationData
    {
        /// <summary>
        /// When this is exactly "", BuildDataString also sends the personal fields below; null or
        /// any other value leaves them out.
        /// </summary>
        public string UserRegData;
        public string SerialNumber;
        public string ProductName;
        public string LocProdKey;
        public string ArticleNumber;
        public string ActivationKey;
        public string BShop;
        public string Release;
        public string SubCategory;
        public string EmailAddress;
        public string Gender;
        public string FirstName;
        public string LastName;
        public string StreetAddress1;
        public string StreetAddress2;
        public string PostCode;
        public string City;
        public string StateProvince;
        public string Country;
        public string TelephoneNumber;
        public string FaxNumber;
        
        /// <summary>
        /// Static, so these flags are shared across every record rather than set per activation.
        /// </summary>
        public static bool IsMailMandat = true;
        public static bool IsGenderMandat = false;
        public static bool IsFirstNameMandat = false;
        public static bool IsLastNameMandat = true;
        public static bool IsStreetAddress1Mandat = false;
        public static bool IsStreetAddress2Mandat = false;
        public static bool IsPostCodeMandat = false;
        public static bool IsStateProvinceMandat = false;
        public static bool IsCityMandat = false;
        public static bool IsCountryMandat = false;
        public static bool IsTelephoneNumberMandat = false;
        public static bool IsFaxNumberMandat = false;
    }//end SActivationData

    /// <summary>
    /// Result fields are overwritten by every request, so read the properties after one public call
    /// finishes and before the next one starts.
    /// </summary>
    public class CallWebReg
    {
        // Return Values
        private const char codeInvalidIdentType    = '0';
        /// <summary>
        /// Maps to an empty message in GetLongErrorMessageString, so this code adds no text to
        /// TestRet.
        /// </summary>
        private const char codeInvalidProdId       = '1';
        private const char codeCountryNotSupported = '2';
        private const char codeEmailNotChanged     = '3';
        private const char codeFaxInvalid          = '4';
        private const char codeFaxNotSupported     = '5';
        private const char codeFaxMandatory        = '6';
        private const char codeTelInvalid          = '7';
        private const char codeTelNotSupported     = '8';
        private const char codeTelMandatory        = '9';
        private const char codeStateInvalid        = 'A';
        private const char codeStateNotSupported   = 'B';
        private const char codeStateMandatory      = 'C';
        private const char codeZipInvalid          = 'D';

        #region Private Fields        

        /// <summary>
        /// Copy of the caller's record; BuildDataString reads it and the public calls clear its
        /// BShop field.
        /// </summary>
        private SActivationData aData;

        /// <summary>
        /// Results parsed from the last reply; "" means no request has run, the block was missing,
        /// or the stream ended early.
        /// </summary>
        private string testRet      = "";
        private string testResRet   = "";
        private string testRemRet   = "";
        private string testKey      = "";
        private string testActCount = "";

        #endregion //Private Fields

        #region Private Methods

        /// <summary>
        /// Runs at the start of every request so that values from an earlier reply cannot leak into
        /// the next result.
        /// </summary>
        private void SetDefault()
        {
            testRet    = "";
            testResRet = "";
            testRemRet = "";
            testKey    = "";
            testActCount = "";
        }

        /// <summary>
        /// Read-only views of the parsed results; which ones are filled depends on the call that
        /// ran last.
        /// </summary>
        public string TestKey { get { return testKey; } }
        public string TestRet { get { return testRet; } }
        public string TestResRet { get { return testResRet; } }
        public string TestRemRet { get { return testRemRet; } }
        public string TestActCount { get { return testActCount; } }

        /// <summary>
        /// Must run before any public call, otherwise BuildDataString sees the default struct with
        /// null fields.
        /// </summary>
        public void Init(SActivationData  aData)
        {
            this.aData = aData;
        }//end Init()

        /// <summary>
        /// Builds the POST body as key=value pairs joined by '&amp;'. UrlEncodeUnicode writes
        /// non-ASCII characters as %uXXXX, so the later ASCII encoding keeps every character.
        /// </summary>
        private string BuildDataString()
        {
            string tPostData = "";

            //Build POST DATA string
            tPostData = "emailaddress=" + HttpUtility.UrlEncodeUnicode(aData.EmailAddress);
            tPostData += "&serialnumber=" + HttpUtility.UrlEncodeUnicode(aData.SerialNumber);
            tPostData += "&locprodkey=" + HttpUtility.UrlEncodeUnicode(aData.LocProdKey);
            tPostData += "&activationkey=" + HttpUtility.UrlEncodeUnicode(aData.ActivationKey);
            tPostData += "&productname=" + HttpUtility.UrlEncodeUnicode(aData.ProductName);
            tPostData += "&articlenumber=" + HttpUtility.UrlEncodeUnicode(aData.ArticleNumber);
            tPostData += "&bshop=" + HttpUtility.UrlEncodeUnicode(aData.BShop);
            tPostData += "&release=" + HttpUtility.UrlEncodeUnicode(aData.Release);
            tPostData += "&subcategory=" + HttpUtility.UrlEncodeUnicode(aData.SubCategory);
            tPostData += "&userregdata=" + HttpUtility.UrlEncodeUnicode(aData.UserRegData);
            
            // For example, UserRegData "" produces a body ending in
            // "&userregdata=&gender=...&faxnumber=...", while "x" ends at "&userregdata=x".
            if (aData.UserRegData == "")
            {
                tPostData += "&gender="      + HttpUtility.UrlEncodeUnicode(aData.Gender);
                tPostData += "&firstname="   + HttpUtility.UrlEncodeUnicode(aData.FirstName);
                tPostData += "&lastname="    + HttpUtility.UrlEncodeUnicode(aData.LastName);
                tPostData += "&street1="     + HttpUtility.UrlEncodeUnicode(aData.StreetAddress1);
                tPostData += "&street2="     + HttpUtility.UrlEncodeUnicode(aData.StreetAddress2);
                tPostData += "&zipcode="     + HttpUtility.UrlEncodeUnicode(aData.PostCode);
                tPostData += "&city="        + HttpUtility.UrlEncodeUnicode(aData.City);
                tPostData += "&state="       + HttpUtility.UrlEncodeUnicode(aData.StateProvince);
                tPostData += "&country="     + HttpUtility.UrlEncodeUnicode(aData.Country);
                tPostData += "&telnumber="   + HttpUtility.UrlEncodeUnicode(aData.TelephoneNumber);
                tPostData += "&faxnumber="   + HttpUtility.UrlEncodeUnicode(aData.FaxNumber);
            }

            return tPostData;
        }//end BuildDataString()

        #endregion //Private Methods

        #region Private Methods

        # region handle bShop return value

        /// <summary>
        /// Stores in testResRet the first run of non-blank lines that follows a blank line, with
        /// lines trimmed and joined without separators. For lines "OK", "", "1", "", it yields "1".
        /// </summary>
        private void DoReadReturnValue(StreamReader aReader)
        {
            bool tInpsect = false;

            testResRet = "";
            string tLine = "";

            //skip nothing lines
            while ((aReader.Peek() != -1) && !(tInpsect))
            {
                // Lines before the first blank line are read and discarded here.
                if ((tLine = aReader.ReadLine().Trim()) != "")
                {
                    continue;
                }

                // Stops at the next blank line, or at end of stream if none follows; both ways the
                // collected text is kept.
                while (aReader.Peek() != -1)
                {
                    if ((tLine = aReader.ReadLine().Trim()) == "")
                    {
                        tInpsect = true;
                        break;
                    }
                    testResRet = testResRet + tLine;
                }
            }
        }//end DoReadReturnValue()

        #endregion
      
        #region handle Removed Product return value

        /// <summary>
        /// Reads two blocks: the first into testRemRet, the second into testActCount. Each search
        /// skips the non-blank lines right after the previous closing blank line. For "", "1", "",
        /// "X", "", "3", "", the result is testRemRet "1" and count "3", with "X" skipped.
        /// </summary>
        private void DoReadRemovedReturnValue(StreamReader aReader)
        {
            bool tInpsect = false;

            testRemRet = "";
            string tActCount = "";
            string tLine = "";

            //skip nothing lines
            while ((aReader.Peek() != -1) && !(tInpsect))
            {
                if ((tLine = aReader.ReadLine().Trim()) != "")
                {
                    continue;
                }

                while (aReader.Peek() != -1)
                {
                    if ((tLine = aReader.ReadLine().Trim()) == "")
                    {
                        tInpsect = true;
                        break;
                    }
                    testRemRet = testRemRet + tLine;
                }
            }

            // Resets the flag so the second search can run; its first read starts just after the
            // blank line that ended the first block.
            tInpsect = false;

            //skip nothing lines
            while ((aReader.Peek() != -1) && !(tInpsect))
            {
                // Any non-blank lines straight after the first block are discarded here until
                // another blank line appears.
                if ((tLine = aReader.ReadLine().Trim()) != "")
                {
                    continue;
                }

                while (aReader.Peek() != -1)
                {
                    if ((tLine = aReader.ReadLine().Trim()) == "")
                    {
                        tInpsect = true;
                        break;
                    }
                    tActCount = tActCount + tLine;
                }
            }

            //Check the nullstring
            //Good the processing result !            
            testActCount = tActCount.Trim();

        }//end DoReadRemovedReturnValue()

        #endregion

        #region handle Test return value

        /// <summary>
        /// Reads three blocks in the same blank-line pattern as the other parsers: the key, then a
        /// one-character return code, then the activation count. The return code is not stored; it
        /// is turned into a localized message that is appended to testRet.
        /// </summary>
        private void DoTestReadReturnValue(StreamReader aReader)
        {
            testKey = "";
            testRet = "";
            testActCount = "";

            string tRetCode = "";
            string tActCount = "";

            string tLine;
            bool tInpsect = false;

            //skip nothing lines
            while ((aReader.Peek() != -1) && !(tInpsect))
            {
                if ((tLine = aReader.ReadLine().Trim()) != "")
                {
                    continue;
                }

                while (aReader.Peek() != -1)
                {
                    if ((tLine = aReader.ReadLine().Trim()) == "")
                    {
                        tInpsect = true;
                        break;
                    }
                    testKey = testKey + tLine;
                }
            }

            //Read RetCode
            testKey = testKey.Trim();
            // The code search starts after the blank line that ended the key block and skips any
            // non-blank lines before the next blank line.
            tInpsect = false;

            //skip nothing lines
            while ((aReader.Peek() != -1) && !(tInpsect))
            {
                if ((tLine = aReader.ReadLine().Trim()) != "")
                {
                    continue;
                }

                while (aReader.Peek() != -1)
                {
                    if ((tLine = aReader.ReadLine().Trim()) == "")
                    {
                        tInpsect = true;
                        break;
                    }
                    tRetCode = tRetCode + tLine;
                }
            }

            //Check the nullstring            
            tRetCode = tRetCode.Trim();

            //process error message
            testRet = testRet + GetLongErrorMessageString(tRetCode);
            // A missing count block leaves testActCount as "", which TestCall later converts to a
            // number.
            tInpsect = false;

            //Skip once again
            while ((aReader.Peek() != -1) && !(tInpsect))
            {
                if ((tLine = aReader.ReadLine().Trim()) != "")
                {
                    continue;
                }

                while (aReader.Peek() != -1)
                {
                    if ((tLine = aReader.ReadLine().Trim()) == "")
                    {
                        tInpsect = true;
                        break;
                    }
                    tActCount = tActCount + tLine;
                }
            }

            //Good the processing result !
            testActCount = tActCount.Trim();

            return;

        }//end DoTestReadReturnValue()

        #endregion

        #region handle Error return value

        /// <summary>
        /// Only a one-character code is looked up; an empty or longer code keeps the
        /// codeInvalidIdentType default. For example, "7" gives the W035 text plus a newline, while
        /// "12" gives the W069 text.
        /// </summary>
        public string GetLongErrorMessageString(string aCode)
        {
            string tError = "";
            char tCode = codeInvalidIdentType;
            char[] tChars = aCode.ToCharArray();

            // A code such as "A" becomes 'A'. Codes are compared with case, so "a" reaches the
            // default branch.
            if (tChars.Length == 1)
            {
                tCode = tChars[0];
            }

            // Each branch other than codeInvalidProdId returns a single localized line ending in
            // Environment.NewLine. Any character without its own case returns the S001 text.
            switch (tCode)
            {
                case codeInvalidIdentType:
                    tError = tError + MultilanguageStr("BSL-R-W069") + System.Environment.NewLine;
                    break;

                case codeInvalidProdId:
                    tError = "";
                    break;

                case codeCountryNotSupported:
                    tError = tError + MultilanguageStr("BSL-R-W041") + System.Environment.NewLine;
                    break;

                case codeEmailNotChanged:
                    tError = tError + MultilanguageStr("BSL-R-W018") + System.Environment.NewLine;
                    break;

                case codeFaxInvalid:
                    tError = tError + MultilanguageStr("BSL-R-W037") + System.Environment.NewLine;
                    break;

                case codeFaxNotSupported:
                    tError = tError + MultilanguageStr("BSL-R-W040") + System.Environment.NewLine;
                    break;

                case codeFaxMandatory:
                    tError = tError + MultilanguageStr("BSL-R-W048") + System.Environment.NewLine;
                    break;

                case codeTelInvalid:
                    tError = tError + MultilanguageStr("BSL-R-W035") + System.Environment.NewLine;
                    break;

                case codeTelNotSupported:
                    tError = tError + MultilanguageStr("BSL-R-W029") + System.Environment.NewLine;
                    break;

                case codeTelMandatory:
                    tError = tError + MultilanguageStr("BSL-R-W046") + System.Environment.NewLine;
                    break;

                case codeStateInvalid:
                    tError = tError + MultilanguageStr("BSL-R-W034") + System.Environment.NewLine;
                    break;

                case codeStateNotSupported:
                    tError = tError + MultilanguageStr("BSL-R-W039") + System.Environment.NewLine;
                    break;

                case codeStateMandatory:
                    tError = tError + MultilanguageStr("BSL-R-W047") + System.Environment.NewLine;
                    break;

                // Also reached by codes '0'–'9' and 'A'–'D' that have no case of their own here.
                default:
                    tError = tError + MultilanguageStr("BSL-R-S001") + System.Environment.NewLine;
                    break;
            }//end switch

            return tError;
        }//end GetLongErrorMessageString(string aCode)

        /// <summary>
        /// Looks up the text for aId in the fixed "BSP-C135" section of the shared language
        /// provider.
        /// </summary>
        private string MultilanguageStr(string aId)
        {
            return aeroLang.MultiLanguageProvider.Instance.GetValue("BSP-C135", aId);
        }//end MultilanguageStr()
        #endregion
        
        #endregion //Private Methods

        #region Activation
        /// <summary>
        /// Sends at most two requests, both with BShop cleared, and sends the second one only when
        /// the first reply's block is not exactly "1".
        /// </summary>
        public void ResetCall()
        {
            aData.BShop = "";
            DoResetCall();
            // A failed request leaves TestResRet "", which also triggers the second attempt.
            if (TestResRet != "1")
            {
                aData.BShop = "";
                DoResetCall();
            }
        }//end ResetCall()

        /// <summary>
        /// Posts the record to the first endpoint and parses the reply with DoReadReturnValue. Only
        /// WebException is caught; other exceptions propagate after the finally block closes the
        /// streams.
        /// </summary>
        private void DoResetCall()
        {
            HttpWebRequest  aRequest	= null;
            Stream			aPostStream	= null;
            WebResponse		aResponse	= null;
            StreamReader	aReader		= null;


            //Initiailize	
            SetDefault();
            // SetDefault has already cleared testRet, so any status text added by the catch block
            // starts fresh.
            try
            {
                // The same encoder decodes the endpoint address and encodes the body, so the body
                // bytes are one per character.
                ASCIIEncoding enc = new ASCIIEncoding();

                //Request URI
                aRequest = (HttpWebRequest)WebRequest.Create(enc.GetString(new byte[]{104,116,116,112,58,47,47,97,99,116,105,118,97,116,105,111,110,46,112,104,105,108,105,112,115,46,99,111,109,47,83,80,68,95,66,83,83,47,65,99,116,105,118,97,116,105,111,110}));
                // Sent with the request so the server can authenticate the caller.
                aRequest.Credentials = new NetworkCredential("SERVICE_USER_PLACEHOLDER", "SERVICE_PASSWORD_PLACEHOLDER");

                //Set Value
                aRequest.Method = "POST";

                //Build Data
                string	tRawData	= BuildDataString();
                // ContentLength below must equal this byte count, otherwise the request stream
                // rejects the write or leaves the request incomplete.
                byte[]	tByteData	= enc.GetBytes(tRawData);

                // Set parameters
                aRequest.ContentType = "application/x-www-form-urlencoded";
                // Sends the body at once instead of waiting for an interim 100-Continue reply.
                aRequest.ServicePoint.Expect100Continue = false;
                aRequest.ContentLength = tByteData.Length;

                // Send parameter to Request stream
                aPostStream = aRequest.GetRequestStream();
                aPostStream.Write(tByteData, 0, tByteData.Length);

                // Set Response
                aResponse = aRequest.GetResponse();

                aReader = new StreamReader(aResponse.GetResponseStream());

                // Parsing runs inside the try block, so a network error during reading is also
                // caught as a WebException.
                DoReadReturnValue(aReader);
            }
            catch (System.Net.WebException WebExc)
            {
                // Appends the status name in brackets, for example " [Timeout]", so TestRet shows
                // why the request failed.
                if (WebExc.Status.ToString() != "Success")
                    testRet += " [" + WebExc.Status.ToString() + "]";
            }
            finally
            {	
                //Dispose all of streams
                if(aPostStream != null){aPostStream.Close(); aPostStream = null;}
                // Each object is closed only if it was created, because an exception can occur
                // before any of them exists.
                if(aReader != null)     {aReader.Close();    aReader     = null;}
                if(aResponse != null)   {aRequest = null;    aResponse.Close(); aResponse = null;}
            }
        }//end DoResetCall
        #endregion

        #region Removed
        /// <summary>
        /// Same two-request pattern as ResetCall, repeating the removal unless the first reply's
        /// block is exactly "1".
        /// </summary>
        public void RemoveCall()
        {
            aData.BShop = "";
            DoRemoveCall();
            // TestActCount is also filled by DoReadRemovedReturnValue, but only TestRemRet decides
            // the retry.
            if (TestRemRet != "1")
            {
                aData.BShop = "";
                DoRemoveCall();
            }
        }//end RemoveCall()

        private void DoRemoveCall()
        {
            HttpWebRequest  aRequest    = null;
            Stream          aPostStream = null;
            WebResponse     aResponse   = null;
            StreamReader    aReader     = null;

            //Initiailize	
            SetDefault();
            try
            {
                ASCIIEncoding enc = new ASCIIEncoding();

                //Request URI
                aRequest = (HttpWebRequest)WebRequest.Create(enc.GetString(new byte[]{104,116,116,112,58,47,47,97,99,116,105,118,97,116,105,111,110,46,112,104,105,108,105,112,115,46,99,111,109,47,83,80,68,95,66,83,83,47,82,101,109,111,118,97,108}));
                aRequest.Credentials = new NetworkCredential("SERVICE_USER_PLACEHOLDER", "SERVICE_PASSWORD_PLACEHOLDER");


                //Set Value
                aRequest.Method = "POST";

                //Build Data
                string	tRawData	= BuildDataString();
                byte[]	tByteData	= enc.GetBytes(tRawData);

                // Set parameters
                aRequest.ContentType = "application/x-www-form-urlencoded";
                aRequest.ServicePoint.Expect100Continue = false;
                aRequest.ContentLength = tByteData.Length;

                // Send parameter to Request stream
                aPostStream = aRequest.GetRequestStream();
                aPostStream.Write(tByteData, 0, tByteData.Length);

                // Set Response
                aResponse = aRequest.GetResponse();

                aReader = new StreamReader(aResponse.GetResponseStream());

                // Fills testRemRet and testActCount; testRet changes only if a WebException is
                // caught.
                DoReadRemovedReturnValue(aReader);

            }
            catch (System.Net.WebException WebExc)
            {
                if (WebExc.Status.ToString() != "Success")
                    testRet += " [" + WebExc.Status.ToString() + "]";
            }
            finally
            {	
				//Dispose all of streams
                if(aPostStream != null){aPostStream.Close(); aPostStream = null;}
                if(aReader != null)     {aReader.Close();    aReader     = null;}
                if(aResponse != null)   {aRequest = null;    aResponse.Close(); aResponse = null;}
            }
         }//end DoRemoveCall()
        #endregion

        #region Test
        /// <summary>
        /// Queries the first count endpoint and stops if it returned a key or a count of zero or
        /// more. Otherwise it queries the second endpoint, whose results replace the first ones
        /// because DoTestCall calls SetDefault.
        /// </summary>
        public void TestCall()
        {
            DoTestCall(true);

            // For example, key "" with count "-1" leads to the second request, while key "" with
            // count "0" ends here.
            if (TestKey != "")
            {
                return;
            }
            else if (System.Convert.ToInt32(TestActCount) >= 0)
            {
                return;
            }

            // The first call's key, message and count are lost once this call starts.
            DoTestCall(false);
         }
        
        /// <summary>
        /// aType selects the endpoint: true for the one TestCall tries first, false for the
        /// fallback. The posting and parsing steps are the same as in DoResetCall.
        /// </summary>
        private void DoTestCall(bool aType)
        {
            HttpWebRequest  aRequest    = null;
            Stream          aPostStream = null;
            WebResponse     aResponse   = null;
            StreamReader    aReader     = null;
            //Initiailize	
            SetDefault();
            try
            {
                ASCIIEncoding enc = new ASCIIEncoding();
                //Request URI
                if (!aType)
                {
                    // Fallback endpoint, used only when the first query gave no key and a negative
                    // count.
                    aRequest = (HttpWebRequest)WebRequest.Create(enc.GetString(new byte[]{104,116,116,112,58,47,47,97,99,116,105,118,97,116,105,111,110,46,112,104,105,108,105,112,115,46,99,111,109,47,83,80,68,95,66,83,83,47,65,99,116,105,118,97,116,105,111,110,67,111,117,110,116}));
                    aRequest.Credentials = new NetworkCredential("SERVICE_USER_PLACEHOLDER", "SERVICE_PASSWORD_PLACEHOLDER");
                }
                else
                {
                    aRequest = (HttpWebRequest)WebRequest.Create(enc.GetString(new byte[]{104,116,116,112,58,47,47,97,99,116,105,118,97,116,105,111,110,46,112,104,105,108,105,112,115,46,99,111,109,47,83,80,68,95,66,83,83,47,66,115,104,111,112,65,99,116,105,118,97,116,105,111,110,67,111,117,110,116}));
                    aRequest.Credentials = new NetworkCredential("SERVICE_USER_PLACEHOLDER", "SERVICE_PASSWORD_PLACEHOLDER");
                }
                //Set Value
                aRequest.Method = "POST";

                //Build Data
                string	tRawData	=	BuildDataString();
                byte[]	tByteData	=	enc.GetBytes(tRawData);

                // Set parameters
                aRequest.ContentType = "application/x-www-form-urlencoded";
                aRequest.ServicePoint.Expect100Continue = false;
                aRequest.ContentLength = tByteData.Length;

                // Send parameter to Request stream
                aPostStream			= aRequest.GetRequestStream();
                aPostStream.Write(tByteData, 0, tByteData.Length);
    
                // Set Response
                aResponse = aRequest.GetResponse();
                aReader = new StreamReader(aResponse.GetResponseStream());
                // Fills testKey, testRet and testActCount; on a WebException these stay at the
                // values reached before the failure.
                DoTestReadReturnValue(aReader);
            }
            catch (System.Net.WebException WebExc)
            {
                if (WebExc.Status.ToString() != "Success")
                    testRet += " [" + WebExc.Status.ToString() + "]";
             }
            finally
            {	
				//Dispose all of streams
                if(aPostStream != null){aPostStream.Close(); aPostStream = null;}
                if(aReader != null)     {aReader.Close();    aReader     = null;}
                if(aResponse != null)   {aRequest = null;    aResponse.Close(); aResponse = null;}
            }
        }//end DoTestCall()
        #endregion
    }//end class CallWebReg

}
