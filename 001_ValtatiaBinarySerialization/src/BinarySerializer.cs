/*
 * Converts a list of objects of one class into a byte array and back. The fields are the class's
 * public instance properties, and each must be one of a fixed set of numeric, char, bool, string,
 * byte array, Guid and DateTime types. Serialize writes a header of field names and type codes,
 * then writes each record as a presence bit field followed by its non-null values in field order.
 * Deserialize reads the header, matches each stored name to a property of the target type, and
 * reads each record with the same layout, so both sides must agree on every step. A private
 * instance wraps one stream per call and keeps the bit-field cursor between calls; counts and
 * lengths are variable-length integers, and other numbers go through BitConverter.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.IO;
using System.Xml.Serialization;
using System.Reflection;

namespace Valtatia.BinarySerialization
{
    /// <summary>
    /// Serializes records to a binary stream
    /// </summary>
    public class BinarySerializer
    {
        /// <summary>
        /// The memory stream that every Read and Write helper works on; each Serialize or
        /// Deserialize call creates its own stream and instance.
        /// </summary>
        private Stream m_sStream;
        /// <summary>
        /// Bit-field cursor: size counts the bytes in use, mask selects the current bit inside the
        /// byte at index, and data holds the bytes. ResetBitField or LoadBitField must run before
        /// each record's bit calls.
        /// </summary>
        private int m_intBitFieldSize;
        private int m_intBitFieldMask;
        private int m_intBitFieldIndex;
        private byte[] m_abytBitFieldData;
        /// <summary>
        /// Shared by ReadString and WriteString, so field names and string values are UTF-8 in both
        /// directions.
        /// </summary>
        private UTF8Encoding m_eEncoding = new UTF8Encoding(false);

        /// <summary>
        /// Private, so instances exist only inside Serialize and Deserialize, each bound to the
        /// stream that call created.
        /// </summary>
        private BinarySerializer(Stream sStream)
        {
            m_sStream = sStream;
        }

        /// <summary>
        /// Serialization method
        /// </summary>
        public static byte[] Serialize<T>(List<T> lstRecords)
                                       where T : class
        {
            // get the fields in the model

            var lstFields = GetFieldList<T>();
            // Array copy of the field list, so the write loop can index a field by the same
            // position as its value from GetRecordData.
            var afFields = lstFields.ToArray();

            using (var sStream = new MemoryStream())
            {
                var bsSerializer = new BinarySerializer(sStream);

                // save the field definitions

                bsSerializer.WriteLength(lstFields.Count);

                // Each field's header entry is its name as a length-prefixed UTF-8 string and its
                // type code as one byte. Deserialize reads back exactly these pairs in this order.
                foreach (var f in lstFields)
                {
                    bsSerializer.WriteString(f.Name);
                    bsSerializer.WriteByte((byte)f.FieldType);
                }

                // save the records

                bsSerializer.WriteLength(lstRecords.Count);

                foreach (var r in lstRecords)
                {
                    // Values come back in field order; a null can only come from a string, byte
                    // array or nullable property.
                    var avalRecordData = GetRecordData(lstFields, r);

                    // Each record gets a fresh bit field with one bit per field, set when the
                    // value is present. With 10 fields, bits 0–7 fill the first byte and bits 8–9
                    // the second, so two bytes are written.
                    bsSerializer.ResetBitField();

                    foreach (var v in avalRecordData)
                    {
                        bsSerializer.WriteBitField(v != null);
                    }

                    // The bit field goes before the values because the reader needs the bits to
                    // know which values follow.
                    bsSerializer.SaveBitField();

                    for (int i = 0; i < avalRecordData.Length; ++i)
                    {
                        var v = avalRecordData[i];
                        // Absent values write nothing, so a record whose values are all null costs
                        // only its bit-field bytes.
                        if (v != null)
                        {
                            bsSerializer.WriteField(afFields[i], v);
                        }
                    }
                }

                // ToArray copies the stream contents, so the result stays valid after the using
                // block disposes the stream.
                return sStream.ToArray();
            }
        }

        /// <summary>
        /// Deserialization method
        /// </summary>
        public static List<T> Deserialize<T>(byte[] abytData)
                                     where T : class, new()
        {
            var lstFields = new List<Field>();
            var lstResult = new List<T>();

            using (var sStream = new MemoryStream(abytData))
            {
                var bsSerializer = new BinarySerializer(sStream);

                // read the field definitions

                int intFieldCount = bsSerializer.ReadCount();
                // Reused for every record; the bit loop overwrites each entry before the values
                // are read.
                bool[] ablnHasValues = new bool[intFieldCount];

                // ReadCount has already bounded the field count by the remaining bytes, so a
                // corrupt count throws InvalidDataException instead of causing a huge allocation.
                for (int i = 0; i < intFieldCount; i++)
                {
                    // Each stored name is looked up on T. If T has no such property, the value is
                    // still read later to keep the stream aligned, but it is never assigned.
                    lstFields.Add(bsSerializer.ReadFieldDefinition<T>());
                }

                var afFields = lstFields.ToArray();

                // read the records

                int intRecordCount = intFieldCount > 0 ? bsSerializer.ReadCount() : (int)bsSerializer.ReadLength();
                // With no fields a record takes zero bytes, so the record count read just above
                // can legitimately exceed the remaining data. Only in that case is it read with
                // ReadLength, without the ReadCount bound. The values array is reused across
                // records because LoadRecord copies each value into a new object.
                object[] values = new object[intFieldCount];

                for (int i = 0; i < intRecordCount; i++)
                {
                    // Reads (count + 7) / 8 bytes, which is what SaveBitField wrote for the same
                    // number of fields.
                    bsSerializer.LoadBitField(intFieldCount);

                    // All bits are read before any value because the bit field comes before the
                    // values in the stream.
                    for (int j = 0; j < intFieldCount; j++)
                    {
                        ablnHasValues[j] = bsSerializer.ReadBitField();
                    }

                    for (int j = 0; j < intFieldCount; j++)
                    {
                        if (ablnHasValues[j])
                        {
                            // Values are read in field order whether or not T has a matching
                            // property, which keeps later fields aligned.
                            values[j] = bsSerializer.ReadField(afFields[j]);
                        }
                        else
                        {
                            // A cleared bit leaves the property at whatever new T() gives it,
                            // since LoadRecord skips nulls.
                            values[j] = null;
                        }
                    }

                    lstResult.Add(LoadRecord<T>(afFields, values));
                }
            }

            return lstResult;
        }

        /// <summary>
        /// Create a list of property fields
        /// </summary>
        private static List<Field> GetFieldList<T>()
        {
            var lstResult = new List<Field>();


            // Only public instance properties take part, and XmlIgnore excludes one. Any other
            // property of a type GetFieldType does not accept makes the whole Serialize call
            // throw. Names are stored, so the reader matches by name and does not depend on the
            // order reflection returns.
            foreach (var piProp in typeof(T).GetProperties(BindingFlags.Public | BindingFlags.Instance))
            {
                if (piProp.GetCustomAttribute<XmlIgnoreAttribute>() == null)
                {
                    lstResult.Add(new Field(piProp.Name, piProp, GetFieldType(piProp.PropertyType)));
                }
            }

            return lstResult;
        }

        /// <summary>
        /// Read a metadata about a record field
        /// </summary>
        private Field ReadFieldDefinition<T>()
        {
            var f = new Field();

            f.Name = ReadString();
            // The byte is cast without a range check. An unknown code only fails in ReadField, and
            // only when a value for that field is present.
            f.FieldType = (FieldType)ReadByte();
            // Exact-name lookup on T; it yields null when T has no public property of that name,
            // and LoadRecord tolerates that.
            f.Prop = typeof(T).GetProperty(f.Name);

            return f;
        }

        /// <summary>
        /// Create a list of property values in a record
        /// </summary>
        private static object[] GetRecordData(List<Field> lstFields, object objRecord)
        {
            var result = new object[lstFields.Count];

            for (int i = 0; i < lstFields.Count; ++i)
            {
                var f = lstFields[i];

                // Read through reflection on the property captured by GetFieldList, so the record
                // must be a T.
                result[i] = f.Prop.GetValue(objRecord, null);
            }

            return result;
        }

        /// <summary>
        /// Create an instance of type T and copy values into writable properties
        /// </summary>
        private static T LoadRecord<T>(Field[] afFields, object[] aobjValues)
                                   where T : class, new()
        {
            var objResult = new T();

            for (int i = 0; i < afFields.Length; i++)
            {
                // A field is skipped when it has no matching property, when the property is
                // read-only, or when its value is absent.
                if (afFields[i].Prop != null && afFields[i].Prop.CanWrite && aobjValues[i] != null)
                {
                    afFields[i].Prop.SetValue(objResult, aobjValues[i]);
                }
            }

            return objResult;
        }

        /// <summary>
        /// Write an individual data field
        /// </summary>
        private void WriteField(Field fField, object objValue)
        {
            // Each cast unboxes, so the value must be exactly the type for its code. A boxed
            // nullable boxes as its underlying value, so properties typed T and T? both pass.
            switch (fField.FieldType)
            {
                case FieldType.FTBool: WriteBoolean((bool)objValue); break;
                case FieldType.FTChar: WriteChar((char)objValue); break;
                case FieldType.FTShort: WriteShort((short)objValue); break;
                case FieldType.FTUShort: WriteUShort((ushort)objValue); break;
                case FieldType.FTInt: WriteInt((int)objValue); break;
                case FieldType.FTUInt: WriteUInt((uint)objValue); break;
                case FieldType.FTLong: WriteLong((long)objValue); break;
                case FieldType.FTULong: WriteULong((ulong)objValue); break;
                case FieldType.FTSingle: WriteSingle((float)objValue); break;
                case FieldType.FTDouble: WriteDouble((double)objValue); break;
                case FieldType.FTDecimal: WriteDecimal((decimal)objValue); break;
                case FieldType.FTString: WriteString((string)objValue); break;
                case FieldType.FTBlob: WriteBlob((byte[])objValue); break;
                case FieldType.FTGuid: WriteGuid((Guid)objValue); break;
                case FieldType.FTDate: WriteDate((DateTime)objValue); break;
                // Every code GetFieldType returns has a case above, so values coming from
                // Serialize do not reach this branch.
                default: break;
            }
        }

        /// <summary>
        /// Read an individual data field
        /// </summary>
        private object ReadField(Field fField)
        {
            switch (fField.FieldType)
            {
                case FieldType.FTBool: return ReadBoolean();
                case FieldType.FTChar: return ReadChar();
                case FieldType.FTShort: return ReadShort();
                case FieldType.FTUShort: return ReadUShort();
                case FieldType.FTInt: return ReadInt();
                case FieldType.FTUInt: return ReadUInt();
                case FieldType.FTLong: return ReadLong();
                case FieldType.FTULong: return ReadULong();
                case FieldType.FTSingle: return ReadSingle();
                case FieldType.FTDouble: return ReadDouble();
                case FieldType.FTDecimal: return ReadDecimal();
                case FieldType.FTString: return ReadString();
                case FieldType.FTBlob: return ReadBlob();
                case FieldType.FTGuid: return ReadGuid();
                case FieldType.FTDate: return ReadDate();
                // Codes come from the stream, so a byte outside the enum's range lands here.
                default: throw new ApplicationException("Unsupported field type");
            }
        }

        /// <summary>
        /// We only support standard C# types
        /// </summary>
        private static FieldType GetFieldType(Type tType)
        {
            // Each value type is accepted plain or nullable, and both forms map to one code, so
            // the stream does not record nullability. Nulls are carried only by the bit field.
            if (tType == typeof(bool) || tType == typeof(bool?))
            {
                return FieldType.FTBool;
            }
            else if (tType == typeof(char) || tType == typeof(char?))
            {
                return FieldType.FTChar;
            }
            else if (tType == typeof(short) || tType == typeof(short?))
            {
                return FieldType.FTShort;
            }
            else if (tType == typeof(ushort) || tType == typeof(ushort?))
            {
                return FieldType.FTUShort;
            }
            else if (tType == typeof(int) || tType == typeof(int?))
            {
                return FieldType.FTInt;
            }
            else if (tType == typeof(uint) || tType == typeof(uint?))
            {
                return FieldType.FTUInt;
            }
            else if (tType == typeof(long) || tType == typeof(long?))
            {
                return FieldType.FTLong;
            }
            else if (tType == typeof(ulong) || tType == typeof(ulong?))
            {
                return FieldType.FTULong;
            }
            else if (tType == typeof(float) || tType == typeof(float?))
            {
                return FieldType.FTSingle;
            }
            else if (tType == typeof(double) || tType == typeof(double?))
            {
                return FieldType.FTDouble;
            }
            else if (tType == typeof(string))
            {
                return FieldType.FTString;
            }
            else if (tType == typeof(decimal) || tType == typeof(decimal?))
            {
                return FieldType.FTDecimal;
            }
            else if (tType == typeof(byte[]))
            {
                return FieldType.FTBlob;
            }
            else if (tType == typeof(Guid) || tType == typeof(Guid?))
            {
                return FieldType.FTGuid;
            }
            else if (tType == typeof(DateTime) || tType == typeof(DateTime?))
            {
                return FieldType.FTDate;
            }

            // Any other property type, such as an enum, byte or nested class, stops serialization
            // here.
            throw new ApplicationException("Unsupported data type in model");
        }

        /// <summary>
        /// Loads a bit array of indicators
        /// </summary>
        private void LoadBitField(int intBitCount)
        {
            // Rounds up to whole bytes: 10 bits give (10 + 7) / 8 = 2 bytes, and 0 bits give 0
            // bytes, so nothing is read.
            m_intBitFieldSize = (intBitCount + 7) / 8;
            m_abytBitFieldData = ReadBytes(m_intBitFieldSize);
            m_intBitFieldMask = 1;
            m_intBitFieldIndex = 0;
        }

        /// <summary>
        /// Clears values to start a new bit array
        /// </summary>
        private void ResetBitField()
        {
            // 128 zeroed bytes hold 1024 bits, the most fields one record can mark.
            m_abytBitFieldData = new byte[128];
            m_intBitFieldSize = 0;
            m_intBitFieldMask = 1;
            m_intBitFieldIndex = 0;
        }

        // store the used bytes of the bit array
        private void SaveBitField()
        {
            // Copies only the bytes the bits touched; with no fields the size stays 0 and nothing
            // is written.
            byte[] abytData = new byte[m_intBitFieldSize];
            if (m_intBitFieldSize > 0)
            {
                Array.Copy(m_abytBitFieldData, 0, abytData, 0, m_intBitFieldSize);
                WriteBytes(abytData);
            }
        }

        // read one bit from the bit field
        private bool ReadBitField()
        {
            // Bits are taken lowest first within each byte, the same order in which WriteBitField
            // sets them.
            bool blnValue = (m_abytBitFieldData[m_intBitFieldIndex] & m_intBitFieldMask) != 0;

            m_intBitFieldMask <<= 1;
            // After bit 7 the mask becomes 256, which moves the cursor to the next byte and
            // restarts at bit 0.
            if (m_intBitFieldMask > 128)
            {
                m_intBitFieldMask = 1;
                m_intBitFieldIndex++;
            }

            return blnValue;
        }

        // store one bit in the bit field
        private void WriteBitField(bool blnValue)
        {
            // A mask of 1 means a new byte starts, so the size counts every byte that receives a
            // bit, whether it is set or clear.
            if (m_intBitFieldMask == 1)
            {
                m_intBitFieldSize++;
            }

            if (blnValue)
            {
                // A false value needs no write because the buffer from ResetBitField starts
                // zeroed.
                m_abytBitFieldData[m_intBitFieldIndex] = (byte)(m_abytBitFieldData[m_intBitFieldIndex] | m_intBitFieldMask);
            }

            m_intBitFieldMask <<= 1;
            if (m_intBitFieldMask > 128)
            {
                m_intBitFieldMask = 1;
                m_intBitFieldIndex++;
            }
        }

        private bool ReadBoolean()
        {
            return ReadByte() != 0;
        }

        private void WriteBoolean(bool blnValue)
        {
            // Stored as one byte; ReadBoolean treats any nonzero byte as true.
            WriteByte(blnValue ? (byte)255 : (byte)0);
        }

        private char ReadChar()
        {
            // A char is read back as its two-byte UTF-16 code unit.
            return BitConverter.ToChar(ReadBytes(2), 0);
        }

        private void WriteChar(char chrValue)
        {
            // BitConverter uses the machine's byte order, and every fixed-size number here follows
            // it.
            WriteBytes(BitConverter.GetBytes(chrValue));
        }

        private short ReadShort()
        {
            return BitConverter.ToInt16(ReadBytes(2), 0);
        }

        private void WriteShort(short shtValue)
        {
            WriteBytes(BitConverter.GetBytes(shtValue));
        }

        private ushort ReadUShort()
        {
            return BitConverter.ToUInt16(ReadBytes(2), 0);
        }

        private void WriteUShort(ushort shtValue)
        {
            WriteBytes(BitConverter.GetBytes(shtValue));
        }

        private int ReadInt()
        {
            return BitConverter.ToInt32(ReadBytes(4), 0);
        }

        private void WriteInt(int intValue)
        {
            WriteBytes(BitConverter.GetBytes(intValue));
        }

        private uint ReadUInt()
        {
            return BitConverter.ToUInt32(ReadBytes(4), 0);
        }

        private void WriteUInt(uint intValue)
        {
            WriteBytes(BitConverter.GetBytes(intValue));
        }

        private long ReadLong()
        {
            return BitConverter.ToInt64(ReadBytes(8), 0);
        }

        private void WriteLong(long lngValue)
        {
            WriteBytes(BitConverter.GetBytes(lngValue));
        }

        private ulong ReadULong()
        {
            return BitConverter.ToUInt64(ReadBytes(8), 0);
        }

        private void WriteULong(ulong lngValue)
        {
            WriteBytes(BitConverter.GetBytes(lngValue));
        }

        private float ReadSingle()
        {
            return BitConverter.ToSingle(ReadBytes(4), 0);
        }

        private void WriteSingle(float sngValue)
        {
            WriteBytes(BitConverter.GetBytes(sngValue));
        }

        private double ReadDouble()
        {
            return BitConverter.ToDouble(ReadBytes(8), 0);
        }

        private void WriteDouble(double dblValue)
        {
            WriteBytes(BitConverter.GetBytes(dblValue));
        }

        private decimal ReadDecimal()
        {
            // decimal.GetBits gives four ints: the low, middle and high parts of the 96-bit
            // integer, then the sign and scale flags. They are 16 bytes in the same order
            // WriteDecimal writes them.
            int[] decoded = new int[4];
            for (int i = 0; i < decoded.Length; ++i)
                decoded[i] = BitConverter.ToInt32(ReadBytes(4), 0);

            return new decimal(decoded);
        }

        private void WriteDecimal(decimal decValue)
        {
            foreach (int x in decimal.GetBits(decValue))
                WriteBytes(BitConverter.GetBytes(x));
        }

        /// <summary>
        /// Read a unicode string
        /// </summary>
        private string ReadString()
        {
            // ReadCount checks the byte length against the remaining data before the buffer is
            // allocated.
            return m_eEncoding.GetString(ReadBytes(ReadCount()));
        }

        private void WriteString(string strValue)
        {
            var abytData = m_eEncoding.GetBytes(strValue);

            // The prefix is the UTF-8 byte count, not the character count: "é" is one character
            // but two bytes.
            WriteLength(abytData.Length);
            WriteBytes(abytData);
        }

        /// <summary>
        /// Read a GUID
        /// </summary>
        private Guid ReadGuid()
        {
            // Reads the same 16-byte layout that ToByteArray produced.
            return new Guid(ReadBytes(16));
        }

        private void WriteGuid(Guid gValue)
        {
            WriteBytes(gValue.ToByteArray());
        }

        private byte[] ReadBlob()
        {
            return ReadBytes(ReadCount());
        }

        private void WriteBlob(byte[] abytData)
        {
            WriteLength(abytData.Length);
            WriteBytes(abytData);
        }

        private DateTime ReadDate()
        {
            // Only ticks are stored, so the DateTimeKind is lost and values come back with
            // Unspecified kind.
            return new DateTime(BitConverter.ToInt64(ReadBytes(8), 0));
        }

        private void WriteDate(DateTime dValue)
        {
            WriteBytes(BitConverter.GetBytes(dValue.Ticks));
        }

        private byte ReadByte()
        {
            return ReadBytes(1)[0];
        }

        private void WriteByte(byte bytValue)
        {
            WriteBytes(new byte[] { bytValue });
        }

        private byte[] ReadBytes(int intLength)
        {
            byte[] result = new byte[intLength];

            // Stream.Read may return fewer bytes than asked for, so the loop continues until all
            // bytes arrive or Read returns 0 at the end of the stream, which leaves the remaining
            // bytes zero.
            int intStartIndex = 0;
            if (intLength > 0)
            {
                int intReadLength;
                do
                {
                    intReadLength = m_sStream.Read(result, intStartIndex, intLength);
                    intStartIndex += intReadLength;
                    intLength -= intReadLength;
                } while (intLength != 0 && intReadLength != 0);
            }

            return result;
        }

        private void WriteBytes(byte[] abytData)
        {
            m_sStream.Write(abytData, 0, abytData.Length);
        }

        /// <summary>
        /// Deserializes a long integer
        /// </summary>
        private long ReadLength()
        {
            // Each byte carries 7 bits, lowest group first, and its high bit marks that more bytes
            // follow. For 0xAC 0x02: 0xAC & 0x7f = 44, then 0x02 << 7 = 256, so the total is 300.
            byte bytValue;
            long lngResult = 0;
            int intShift = 0;

            do
            {
                bytValue = ReadByte();
                lngResult |= (long)(bytValue & 0x7f) << intShift;
                intShift += 7;
            } while ((bytValue & 0x80) == 0x80);

            return lngResult;
        }

        /// <summary>
        /// Reads a length that cannot exceed the remaining data
        /// </summary>
        private int ReadCount()
        {
            long lngCount = ReadLength();
            // In valid data a count never exceeds the bytes left. That holds exactly for string
            // and blob lengths, and loosely for the field count, since each field needs at least
            // two bytes.
            if (lngCount < 0 || lngCount > m_sStream.Length - m_sStream.Position)
            {
                throw new InvalidDataException("Length exceeds the remaining data");
            }

            return (int)lngCount;
        }

        /// <summary>
        /// Serializes a long integer
        /// </summary>
        private void WriteLength(long lngLength)
        {
            // Callers pass non-negative int counts, which need at most five 7-bit groups, so they
            // fit the eight-byte buffer.
            byte[] bytBuffer = new byte[8];

            int intCount = 0;
            do
            {
                // For 300: the low 7 bits give 44 and the shift leaves 2, so 0xAC (44 with the
                // continue bit) is written, then 0x02.
                byte bytValue = (byte)(lngLength & 0x7f);
                lngLength >>= 7;

                if (lngLength != 0)
                {
                    bytValue |= 0x80;
                }

                bytBuffer[intCount++] = bytValue;

            } while (lngLength != 0);

            // Writes only the bytes filled, without a length prefix; ReadLength finds the end from
            // the cleared high bit.
            m_sStream.Write(bytBuffer, 0, intCount);
        }

        /// <summary>
        /// One internal field
        /// </summary>
        private struct Field
        {
            public string Name;
            /// <summary>
            /// Null when the target type has no public property of the stored name.
            /// </summary>
            public PropertyInfo Prop;
            public FieldType FieldType;

            public Field(string strName, PropertyInfo piProp, FieldType ftFieldType)
            {
                Name = strName;
                Prop = piProp;
                FieldType = ftFieldType;
            }
        }

        /// <summary>
        /// The data type used to serialize individual fields
        /// </summary>
        private enum FieldType
        {
            /// <summary>
            /// The ordinals are the type codes in the stream, from FTBool as 0 through FTDate as
            /// 14, so inserting or reordering members changes the meaning of existing data.
            /// </summary>
            FTBool, FTChar, FTShort, FTUShort, FTInt, FTUInt, FTLong, FTULong,
            FTSingle, FTDouble, FTDecimal, FTString, FTBlob, FTGuid, FTDate
        }
    }
}
