/* Servo controllers on I2C (PC0, PC1): servos 0 to 17 on the first board (address 0x20), 18 to 35 on the second (0x22). */
void I2C_SERVOSET(unsigned char servo, unsigned int position);
void I2C_SERVOMIN(unsigned char servo, unsigned int position);
void I2C_SERVOMAX(unsigned char servo, unsigned int position);
void I2C_SERVONUTRALSET(unsigned char servo, unsigned int position);
void I2C_SERVOSPEED(unsigned char servo, unsigned int speed);
void I2C_SERVOOFFSET(unsigned char servo, unsigned int offset);
void I2C_SERVOREVERSE(unsigned char servo, unsigned int reverse);
unsigned char I2C_SERVOEND(void);
unsigned char I2C_SERVOEND36(void);
unsigned int I2C_SERVOGET(unsigned char servo);
