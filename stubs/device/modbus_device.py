#!/usr/bin/python3
# Controller stand-in: a plain Modbus TCP server (slave) on 127.0.0.1 for the ovens' controllers
# (F4, F4T, PM, D4T, MCT4) that the program drives through AxMbaxp. It answers any unit id with one
# table of 65536 holding registers and 65536 coils, addressed from 0 as the program sends them. All
# start at 0, or at the values given on the command line, and keep what is written. It has no
# controller logic. Debian's python3-pymodbus (3.0) does the protocol work.
#
# Start:  /usr/bin/python3 stubs/device/modbus_device.py [--port 502] [--hr ADDR=VALUE ...] [--co ADDR=0|1 ...]
#   e.g.  /usr/bin/python3 stubs/device/modbus_device.py --port 5020 --hr 27160=1234 --hr 2782=0 --co 5=1
# VALUE is 0..65535 (or -32768..-1, stored as its 16-bit form). Port 502 needs root; use another
# port and set TCPIPPort on the control. Stop it with Ctrl+C or kill.
import argparse
import logging

from pymodbus.datastore import ModbusSequentialDataBlock, ModbusServerContext, ModbusSlaveContext
from pymodbus.server import StartTcpServer


def pair(text):
    addr, value = text.split("=", 1)
    addr, value = int(addr, 0), int(value, 0)
    if not 0 <= addr <= 65535 or not -32768 <= value <= 65535:
        raise argparse.ArgumentTypeError("out of range: " + text)
    return addr, value & 0xFFFF


def main():
    parser = argparse.ArgumentParser(description="Modbus TCP controller stand-in on 127.0.0.1")
    parser.add_argument("--host", default="127.0.0.1")
    parser.add_argument("--port", type=int, default=502)
    parser.add_argument("--hr", type=pair, action="append", default=[], metavar="ADDR=VALUE", help="holding register preset")
    parser.add_argument("--co", type=pair, action="append", default=[], metavar="ADDR=0|1", help="coil preset")
    args = parser.parse_args()

    registers = [0] * 65536
    coils = [False] * 65536
    for addr, value in args.hr:
        registers[addr] = value
    for addr, value in args.co:
        coils[addr] = bool(value)

    # This pymodbus version logs every client's normal disconnect as an error.
    logging.getLogger("pymodbus.server.async_io").setLevel(logging.CRITICAL)
    slave = ModbusSlaveContext(hr=ModbusSequentialDataBlock(0, registers), co=ModbusSequentialDataBlock(0, coils), zero_mode=True)
    print(f"modbus device on {args.host}:{args.port}", flush=True)
    StartTcpServer(context=ModbusServerContext(slaves=slave, single=True), address=(args.host, args.port), allow_reuse_address=True)


if __name__ == "__main__":
    main()
