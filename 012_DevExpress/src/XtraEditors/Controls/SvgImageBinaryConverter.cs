/*
 * Converts SVG images to and from byte arrays in two formats: binary object serialization or the
 * SVG XML text. ConvertToByteArray picks the format from its flag. FromByteArray detects the
 * format from the content. It first tests for a binary stream header record, then looks for "<svg"
 * near the start and "</svg" after it in five Unicode encodings. It returns null for unrecognized
 * data or on any exception. The marker bytes for each encoding are computed on first use and
 * cached in static arrays.
 */
using DevExpress.Utils.Design;
using System;
using System.IO;
using System.Linq;
using System.Text;
using DevExpress.Utils.Svg;
namespace DevExpress.XtraEditors.Controls {
	public static class SvgImageBinaryConverter {
		/// <summary>
		/// Record type values for the first byte of a binary stream. Only SerializedStreamHeader is
		/// accepted as the start of a serialized SVG image.
		/// </summary>
		enum BinaryHeaderEnum : byte {
			SerializedStreamHeader = 0,
			ClassWithId = 1,
			SystemClassWithMembers = 2,
			ClassWithMembers = 3,
			SystemClassWithMembersAndTypes = 4,
			ClassWithMembersAndTypes = 5,
			BinaryObjectString = 6,
			BinaryArray = 7,
			MemberPrimitiveTyped = 8,
			MemberReference = 9,
			ObjectNull = 10,
			MessageEnd = 11,
			BinaryLibrary = 12,
			ObjectNullMultiple256 = 13,
			ObjectNullMultiple = 14,
			ArraySinglePrimitive = 15,
			ArraySingleObject = 16,
			ArraySingleString = 17,
			MethodCall = 18,
			MethodReturn = 19
		};
		/// <summary>
		/// Returns true only when at least 17 bytes form a header record with an accepted version
		/// and a record type of SerializedStreamHeader.
		/// </summary>
		internal static bool CheckMSNRBFHeader(byte[] bytes) {
			if(bytes == null) return false;
			MSNRBFHeaderRecord headerRecord = new MSNRBFHeaderRecord();
			if(!headerRecord.ReadFrom(bytes)) return false;
			return headerRecord.binaryHeaderEnum == BinaryHeaderEnum.SerializedStreamHeader;
		}
		/// <summary>
		/// There are five slots per array, one for each encoding key used in CheckSvgDeclaration,
		/// and each slot is filled lazily by SvgProbing.
		/// </summary>
		static readonly Array[] svgStartBytes = new Array[5], svgEndBytes = new Array[5];
		/// <summary>
		/// Null in gives null out. With the flag set, the bytes come from BinaryTypeConverter;
		/// otherwise the image is written as XML into a memory stream.
		/// </summary>
		public static byte[] ConvertToByteArray(SvgImage image, bool useBinaryFormatter = true) {
			if(image == null) return null;
			if(useBinaryFormatter) {
				BinaryTypeConverter serializer = new BinaryTypeConverter();
				byte[] result = serializer.ConvertTo(image, typeof(byte[])) as byte[];
				return result;
			}
			using(MemoryStream stream = new MemoryStream()) {
				SvgSerializer.SaveSvgImageToXML(stream, image);
				return stream.ToArray();
			}
		}
		public static SvgImage FromByteArray(byte[] bytes) {
			try {
				if(CheckMSNRBFHeader(bytes)) {
					BinaryTypeConverter serializer = new BinaryTypeConverter();
					object result = serializer.ConvertFrom(bytes);
					SvgImage svgImage = result as SvgImage;
					return svgImage;
				}
				if(CheckSvgDeclaration(bytes)) {
					using(MemoryStream stream = new MemoryStream(bytes))
						return FromStream(stream);
				}
			}
			catch { }
			return null;
		}
		/// <summary>
		/// UTF-8 is probed first. For UTF-16LE text, the UTF-8 probe fails because '&lt;' is
		/// followed by a 0 byte rather than 's', and the Unicode probe then matches.
		/// </summary>
		private static bool CheckSvgDeclaration(byte[] bytes) {
			if(bytes == null || bytes.Length == 0) return false;
			if(SvgProbing(bytes, 0, Encoding.UTF8)) return true;
			if(SvgProbing(bytes, 1, Encoding.Unicode)) return true;
			if(SvgProbing(bytes, 2, Encoding.BigEndianUnicode)) return true;
			if(SvgProbing(bytes, 3, Encoding.UTF32)) return true;
			if(SvgProbing(bytes, 4, Encoding.GetEncoding("utf-32BE"))) return true;
			return false;
		}
		/// <summary>
		/// The closing marker must begin after the first opening marker, because MatchFromEnd
		/// searches backwards only down to the position found for the opening marker.
		/// </summary>
		static bool SvgProbing(byte[] bytes, int key, Encoding encoding) {
			int start;
			if(!MatchFromStart(bytes, (byte[])(svgStartBytes[key] ?? (svgStartBytes[key] = encoding.GetBytes("<svg"))), out start)) return false;
			if(!MatchFromEnd(bytes, (byte[])(svgEndBytes[key] ?? (svgEndBytes[key] = encoding.GetBytes("</svg"))), start)) return false;
			return true;
		}
		/// <summary>
		/// Finds the first full match at or before the last index where the candidate fits. For 100
		/// bytes and a 4-byte candidate, end is 96, so a candidate found at 97 stops the search.
		/// </summary>
		static bool MatchFromStart(byte[] bytes, byte[] candidate, out int start) {
			int begin = 0;
			int end = bytes.Length - candidate.Length;
			while(begin < end) {
				int index = Array.IndexOf(bytes, candidate[0], begin);
				if(index < 0 || index > end) break;
				if(Match(bytes, index, candidate)) {
					start = index;
					return true;
				}
				begin = index + 1;
			}
			start = 0;
			return false;
		}
		/// <summary>
		/// Scans backwards from the last index where the candidate fits, moving below each failed
		/// first-byte hit, and stops once it reaches start.
		/// </summary>
		static bool MatchFromEnd(byte[] bytes, byte[] candidate, int start) {
			int end = bytes.Length - candidate.Length;
			while(end > start) {
				int index = Array.LastIndexOf(bytes, candidate[0], end);
				if(index < 0) break;
				if(Match(bytes, index, candidate))
					return true;
				end = index - 1;
			}
			return false;
		}
		/// <summary>
		/// Comparison starts at 1 because callers have already found candidate[0] at index.
		/// </summary>
		static bool Match(byte[] bytes, int index, byte[] candidate) {
			for(int i = 1; i < candidate.Length; i++) {
				if(bytes[index + i] != candidate[i])
					return false;
			}
			return true;
		}
		public static SvgImage FromStream(Stream stream) {
			return new SvgImage(stream);
		}
		/// <summary>
		/// The record layout is one type byte followed by four little-endian Int32 values at
		/// offsets 1, 5, 9 and 13, for 17 bytes in all.
		/// </summary>
		struct MSNRBFHeaderRecord {
			internal BinaryHeaderEnum binaryHeaderEnum;
			internal int topId;
			internal int headerId;
			internal int majorVersion;
			internal int minorVersion;
			internal const int MSNRBFHeaderLenght = 17;
			internal const int BinaryFormatterMinorVersion = 0;
			internal const int BinaryFormatterMajorVersion = 1;
			internal bool ReadFrom(byte[] bytes) {
				if(bytes.Length < MSNRBFHeaderLenght) return false;
				this.majorVersion = GetInt32(bytes, 9);
				// The major version is checked before the record type, so a version above 1
				// rejects the data even when the first byte is valid.
				if(this.majorVersion > BinaryFormatterMajorVersion) return false;
				if(!Enum.IsDefined(typeof(BinaryHeaderEnum), bytes[0])) return false;
				this.binaryHeaderEnum = (BinaryHeaderEnum)bytes[0];
				this.topId = GetInt32(bytes, 1);
				this.headerId = GetInt32(bytes, 5);
				this.minorVersion = GetInt32(bytes, 13);
				if(this.minorVersion > BinaryFormatterMinorVersion) return false;
				return true;
			}
			/// <summary>
			/// Assembles the bytes in little-endian order: {0x01,0,0,0} gives 1 and {0,0x01,0,0}
			/// gives 256.
			/// </summary>
			static int GetInt32(byte[] bytes, int index) {
				return bytes[index] | (bytes[index + 1] << 8) | (bytes[index + 2] << 16) | (bytes[index + 3] << 24);
			}
		}
	}
}
