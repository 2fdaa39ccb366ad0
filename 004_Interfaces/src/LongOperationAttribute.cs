/*
 * Custom attribute that holds a description string supplied wherever the attribute is applied.
 */
using System;

namespace Interfaces
{
    public class LongOperationAttribute : Attribute
    {
        public string OperationDescription { get; set; }

        public LongOperationAttribute(string operationDescription)
        {
            // Stored as given, with no check for null or empty text.
            OperationDescription = operationDescription;
        }
    }
}
