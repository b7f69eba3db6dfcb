#!/usr/bin/env python3
# Writes the blank image-list placeholders into balka.resx and Fm4.resx (run it in this folder).
# Each list gets as many blank 16x16 images as its designer's SetKeyName lines index. The value is
# the ImageListStreamer the designer reads: "MSFt" + RLE (count, byte) of the 28-byte image-list
# header and a 24-bpp BMP strip, in a BinaryFormatter record of ImageListStreamer with member Data.
import base64, re, struct

LISTS = {"balka.resx": {"ImageList1": 12, "ImageList2": 4, "ImageList3": 8},
         "Fm4.resx": {"ImageList1": 5, "ImageList2": 9}}
SWF = "System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"


def streamer(n, cx=16, cy=16):
    row = (cx * n * 3 + 3) & ~3
    bmp = struct.pack("<2sIHHI", b"BM", 54 + row * cy, 0, 0, 54)
    bmp += struct.pack("<IiiHHIIiiII", 40, cx * n, cy, 1, 24, 0, 0, 0, 0, 0, 0) + b"\xc0" * (row * cy)
    raw = struct.pack("<HHHHHHHIH4h", 0x4C49, 0x101, n, n, 4, cx, cy, 0xFFFFFFFF, 0x18, -1, -1, -1, -1) + bmp
    rle, i = bytearray(), 0
    while i < len(raw):
        j = i
        while j < len(raw) and j - i < 255 and raw[j] == raw[i]:
            j += 1
        rle += bytes((j - i, raw[i]))
        i = j
    return b"MSFt" + bytes(rle)


def lps(s):
    b = s.encode()
    return bytes((len(b),)) + b


def nrbf(data):
    return (b"\0" + struct.pack("<iiii", 1, -1, 1, 0)
            + b"\x0c" + struct.pack("<i", 2) + lps(SWF)
            + b"\x05" + struct.pack("<i", 1) + lps("System.Windows.Forms.ImageListStreamer")
            + struct.pack("<i", 1) + lps("Data") + b"\x07\x02" + struct.pack("<i", 2)
            + b"\x09" + struct.pack("<i", 3)
            + b"\x0f" + struct.pack("<ii", 3, len(data)) + b"\x02" + data + b"\x0b")


for resx, lists in LISTS.items():
    text = open(resx, encoding="utf-8").read()
    for name, n in lists.items():
        text = re.sub(r'\s*<data name="%s\.ImageStream".*?</data>' % name, "", text, flags=re.S)
        entry = ('  <data name="%s.ImageStream" mimetype="application/x-microsoft.net.object.binary.base64" '
                 'type="System.Windows.Forms.ImageListStreamer, %s">\n    <value>%s</value>\n  </data>\n'
                 % (name, SWF, base64.b64encode(nrbf(streamer(n))).decode()))
        text = text.replace("</root>", entry + "</root>")
    open(resx, "w", encoding="utf-8").write(text)
