#!/usr/bin/env python3
"""Stand-in for the devices that E_Terminal talks to (BeCOMS, SiCOMS, OQComs, CAN_Interface,
SiCOMS_CAN). It checks no password and draws one plain menu for all five.

    python3 stubs/device.py LINK EVENTS PARAMETERS

opens a pseudo-terminal, makes LINK a symbolic link to its terminal side, prints LINK and serves
until it is ended. ESC draws the menu screen; a printable key is echoed and remembered; CR after a
menu selection sends each line of EVENTS (keys ending in "2", or exactly "6") or PARAMETERS ("a" or
"7"), then a line holding "ESC"; any other CR gets CR LF. CR and control keys forget the keys.
"""
import os
import pty
import sys
import tty

MENU = (b"\x1b[2J"
        b"Device menu\r\n"
        b"\r\n"
        b"  CTRL+P  Log in\r\n"
        b"  2       Event history\r\n"
        b"  a       Parameters\r\n"
        b"\x1b[008;003HSelect: ")


def lines(path):
    with open(path, "rb") as f:
        return b"".join(line.rstrip(b"\r\n") + b"\r\n" for line in f)


def answer(keys, events, parameters):
    if keys.endswith("2") or keys == "6":
        return lines(events) + b"Press ESC to return\r\n"
    if keys in ("a", "7"):
        return lines(parameters) + b"Press ESC to return\r\n"
    return b"\r\n"


def main():
    link, events, parameters = sys.argv[1:4]
    master, slave = pty.openpty()
    tty.setraw(slave)
    # Keeping the terminal side open lets the program close and reopen the port.
    if os.path.lexists(link):
        os.remove(link)
    os.symlink(os.ttyname(slave), link)
    print(link, flush=True)
    keys = ""
    while True:
        for byte in os.read(master, 1024):
            if byte == 0x1b:
                os.write(master, MENU)
                keys = ""
            elif byte == 0x0d:
                os.write(master, answer(keys, events, parameters))
                keys = ""
            elif byte < 0x20 or byte == 0x7f:
                keys = ""
            else:
                os.write(master, bytes([byte]))
                keys += chr(byte)


if __name__ == "__main__":
    main()
