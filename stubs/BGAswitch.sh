#!/bin/sh
# Stand-in for the switch program that RTC starts at its start when the switch option is on:
# name this file in Settings' Address. It only says that it was started, on standard output and
# in switch-started.log in the current folder.
echo "switch program stand-in started"
echo "switch program stand-in started $(date)" >> switch-started.log
