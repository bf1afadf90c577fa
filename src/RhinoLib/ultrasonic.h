/* Ultrasonic range finder: trigger and echo on pin numbers 0 to 7 (PA0 to PA7); range in cm, 0 when out of range. */
unsigned int GETRANGE(unsigned char trig_pin, unsigned char echo_pin);
