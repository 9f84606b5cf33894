/*
 * Checks that BinarySerializer returns lists of plain records unchanged, property by property, and
 * that it refuses a record with a property type it does not handle and refuses input that has been
 * cut short. Each test builds a list, serializes it to a byte array and, where it reads the bytes
 * back, deserializes them into a new list of the same record type.
 */
using System;
using System.Collections.Generic;
using System.IO;
using Valtatia.BinarySerialization;
using Xunit;

namespace BinarySerialization.Tests
{
    // Shaped like the Db* records that 004's MobileSync.vb sends to the handheld.
    public class AssetRecord
    {
        /// <summary>
        /// The round-trip test uses one property of each of these types: long, string, nullable
        /// int, bool, Guid, nullable DateTime, ulong, decimal and byte array. Caption has only a
        /// getter and is never compared.
        /// </summary>
        public long AssetID { get; set; }
        public string AssetDescription { get; set; }
        public int? Quantity { get; set; }
        public bool AssetIsActive { get; set; }
        public Guid AssetGuid { get; set; }
        public DateTime? DateCheckedOut { get; set; }
        public ulong AssetRowVersion { get; set; }
        public decimal Cost { get; set; }
        public byte[] Photo { get; set; }
        public string Caption { get { return AssetDescription; } }
    }

    public class ReasonRecord
    {
        public long ReasonID { get; set; }
        public string ReasonDescription { get; set; }
    }

    public class UnsupportedRecord
    {
        /// <summary>
        /// TimeSpan is the property type that UnsupportedPropertyTypeIsRefused expects Serialize to
        /// reject with ApplicationException.
        /// </summary>
        public TimeSpan Duration { get; set; }
    }

    public class BinarySerializerTests
    {
        [Fact]
        public void ListOfRecordsRoundTrips()
        {
            // The first record fills every property, with a non-ASCII description and
            // ulong.MaxValue. The second sets only AssetID (long.MaxValue) and AssetGuid, so its
            // string, nullable and byte-array properties must come back null.
            var lstIn = new List<AssetRecord>
            {
                new AssetRecord { AssetID = 1, AssetDescription = "Drill ß", Quantity = 3, AssetIsActive = true,
                    AssetGuid = Guid.NewGuid(), DateCheckedOut = new DateTime(2024, 5, 6, 7, 8, 9),
                    AssetRowVersion = ulong.MaxValue, Cost = 12.345m, Photo = new byte[] { 1, 2, 3 } },
                new AssetRecord { AssetID = long.MaxValue, AssetGuid = Guid.NewGuid() },
            };

            var lstOut = BinarySerializer.Deserialize<AssetRecord>(BinarySerializer.Serialize(lstIn));

            Assert.Equal(2, lstOut.Count);
            for (int i = 0; i < lstIn.Count; i++)
            {
                Assert.Equal(lstIn[i].AssetID, lstOut[i].AssetID);
                Assert.Equal(lstIn[i].AssetDescription, lstOut[i].AssetDescription);
                Assert.Equal(lstIn[i].Quantity, lstOut[i].Quantity);
                Assert.Equal(lstIn[i].AssetIsActive, lstOut[i].AssetIsActive);
                Assert.Equal(lstIn[i].AssetGuid, lstOut[i].AssetGuid);
                Assert.Equal(lstIn[i].DateCheckedOut, lstOut[i].DateCheckedOut);
                Assert.Equal(lstIn[i].AssetRowVersion, lstOut[i].AssetRowVersion);
                Assert.Equal(lstIn[i].Cost, lstOut[i].Cost);
                Assert.Equal(lstIn[i].Photo, lstOut[i].Photo);
            }
        }

        [Fact]
        public void UnsupportedPropertyTypeIsRefused()
        {
            var ex = Assert.Throws<ApplicationException>(() =>
                BinarySerializer.Serialize(new List<UnsupportedRecord> { new UnsupportedRecord() }));
            Assert.Equal("Unsupported data type in model", ex.Message);
        }

        [Fact]
        public void TruncatedDataIsRefused()
        {
            var abytData = BinarySerializer.Serialize(new List<ReasonRecord> { new ReasonRecord { ReasonID = 7, ReasonDescription = "Damaged" } });
            // Dropping the last four bytes makes the data shorter than its contents need, so
            // Deserialize must throw InvalidDataException rather than return a partial list.
            Array.Resize(ref abytData, abytData.Length - 4);
            Assert.Throws<InvalidDataException>(() => BinarySerializer.Deserialize<ReasonRecord>(abytData));
        }
    }
}
