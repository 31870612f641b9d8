/*
 * Serializes any object to an XML string by writing it with XmlSerializer into a memory stream,
 * then reading that stream back as text.
 */
using System;
using System.IO;
using System.Xml.Serialization;

namespace GpsTracker.AndroidHelper
{
	public class Test
	{
       public string value1;
       public string value2;
    }

    public class ConvertToXml
    {
        public static string ConvertObjectToXmlString(Object classObject)
        {
            string outValue = "";
            // The serializer uses the runtime type, so a null argument throws here.
            XmlSerializer xmlSerializer = new XmlSerializer(classObject.GetType());
            using (MemoryStream memoryStream = new MemoryStream())
            {
                xmlSerializer.Serialize(memoryStream, classObject);
                // Serialize leaves the stream at its end; without rewinding, ReadToEnd would
                // return an empty string.
                memoryStream.Position = 0;
                outValue = new StreamReader(memoryStream).ReadToEnd();
            }
            return outValue;
        }

		public static string GetXml(Object classObject)
		{
            Test test = new Test();
            test.value1 = "Value 1";
            test.value2 = "Value 2";

            XmlSerializer xsSubmit = new XmlSerializer(test.GetType());
            xsSubmit.Serialize(Console.Out, test);

            return test.ToString();
		}
    }
}
