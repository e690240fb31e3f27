#!/usr/bin/python3
"""Stand-in for the S311A panel meter, for runs and tests without the device.

It makes the serial line with socat, a pty pair whose program end is linked to a name that
Mono's SerialPort.GetPortNames() lists (/dev/ttyUSB9 unless --line says otherwise), and answers
Modbus RTU functions 03 and 16 on the other end with Debian's python3-pymodbus, only at its own
address. A pty carries no parity bit, so its end of the line is opened without parity whatever
--parity says; --parity only fills register 30. It holds the registers the program reads and
writes, and prints each write it gets as "write <first register> <values>". Run it with
/usr/bin/python3; stop it with Ctrl+C or SIGTERM.
"""
import argparse, os, signal, struct, subprocess, sys, time

from pymodbus.datastore import ModbusSequentialDataBlock, ModbusServerContext, ModbusSlaveContext
from pymodbus.server import StartSerialServer
from pymodbus.transaction import ModbusRtuFramer

BAUDS = [1200, 2400, 4800, 9600, 14400, 19200, 38400, 57600, 115200]
PARITIES = "NEO"


class Registers(ModbusSequentialDataBlock):
    def setValues(self, address, values):
        super().setValues(address, values)
        print("write", address, " ".join(str(v) for v in values), flush=True)


def floats(*values):
    words = []
    for v in values:
        hi, lo = struct.unpack(">HH", struct.pack(">f", v))
        words += [hi, lo]
    return words


def main():
    a = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    a.add_argument("--line", default="/dev/ttyUSB9", help="name of the program's end of the line")
    a.add_argument("--address", type=int, default=1)
    a.add_argument("--baud", type=int, default=38400, choices=BAUDS)
    a.add_argument("--parity", default="N", choices=list(PARITIES))
    a.add_argument("--digits", type=int, default=4, choices=[4, 6, 8])
    a.add_argument("--model", type=int, default=0, choices=[0, 1])
    a.add_argument("--fw", type=int, default=105, help="firmware (register 1)")
    a.add_argument("--measure", type=float, default=0.0)
    a.add_argument("--total", type=float, default=0.0)
    a.add_argument("--output", type=float, default=0.0)
    o = a.parse_args()

    regs = [0] * 64
    regs[0] = 0x19 << 8
    regs[1] = o.fw
    regs[2] = 2 << 8          # 4-20 mA, degrees C
    regs[3], regs[4] = 2000, 400
    regs[9] = 10              # contrast
    regs[21] = 1000           # HI_T
    regs[25] = 1000           # Hi_D
    regs[29] = 9999           # totaliser increment
    regs[30] = (o.address << 8) | PARITIES.index(o.parity)
    regs[31] = BAUDS.index(o.baud) << 8
    regs[32:38] = floats(o.measure, o.total, o.output)
    regs[60] = (o.model << 8) | o.digits

    device = "/tmp/" + os.path.basename(o.line) + "-meter"
    socat = subprocess.Popen(["socat", "pty,raw,echo=0,link=" + o.line, "pty,raw,echo=0,link=" + device])
    signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))
    try:
        while not (os.path.exists(o.line) and os.path.exists(device)):
            time.sleep(0.05)
        print("meter at address", o.address, "on", o.line, flush=True)
        slave = ModbusSlaveContext(hr=Registers(0, regs), zero_mode=True)
        StartSerialServer(context=ModbusServerContext(slaves={o.address: slave}, single=False),
                          framer=ModbusRtuFramer, port=device, baudrate=o.baud, parity="N",
                          ignore_missing_slaves=True)
    finally:
        socat.terminate()
        socat.wait()


if __name__ == "__main__":
    main()
